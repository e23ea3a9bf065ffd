' A browser form for tax-site pages: closing it navigates away, loading it tags the title with the
' assessee name, and Reload fills and triggers a TAN search. On close, a page on the e-filing
' portal is sent to its logout page. Otherwise, unless blnActivityProgress is True, the browser is
' sent to the tax-payment page. The search fields come from frmAssesseeIndex: its TAN text plus a
' date range from one year before today up to today.
Partial Public Class frmWeb
    Inherits System.Windows.Forms.Form

    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Public blnActivityProgress As Boolean
    Public blnLoginPage, blnViewTDSReturn As Boolean
    Public strLoginID, strPassword As String

    Private Sub frmWeb_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any error here is skipped, so closing still goes ahead.
        On Error Resume Next
        If WebBrowser1.Url.ToString().StartsWith("https://portal.incometaxindiaefiling.gov.in/") Then
            WebBrowser1.Stop()
            WebBrowser1.Navigate("https://portal.incometaxindiaefiling.gov.in/e-Filing/Logout.html")
        Else
            If Not blnActivityProgress = True Then
                WebBrowser1.Stop()
                WebBrowser1.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
            End If
        End If
    End Sub

    Private Sub frmWeb_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.Text = Me.Text & "- " & strAssesseeName

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox(Err.Description)
        Resume ExitHandler
    End Sub

    Private Sub btnReload_Click(sender As System.Object, e As System.EventArgs) Handles btnReload.Click
        On Error GoTo ErrHandler
        ' Pumps window messages until the TAN_NO element has a non-empty name. If the element is
        ' absent, the error goes to ErrHandler.
        While WebBrowser1.Document.GetElementById("TAN_NO").Name.ToString = ""
            Application.DoEvents()
        End While
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_NO").value = frmAssesseeIndex.txtTAN.Text
        Dim dtFy As Date = "01/04/" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
        Dim dtToday As Date = Date.Today
        Dim strFromDate As String = dtToday.AddYears(-1).ToString("dd/MM/yyyy")
        Dim strToDate As String = dtToday.ToString("dd/MM/yyyy")
        ' The strings are always dd/MM/yyyy, so characters 1-2 give the day, 4-5 the month and
        ' 7-10 the year for the split form fields.
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_DD").value = Strings.Left(strFromDate, 2)
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_MM").value = Mid(strFromDate, 4, 2)
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_FROM_DT_YY").value = Strings.Right(strFromDate, 4)
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_DD").value = Strings.Left(strToDate, 2)
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_MM").value = Mid(strToDate, 4, 2)
        WebBrowser1.Document.Forms("TanSearch").DomElement("TAN_TO_DT_YY").value = Strings.Right(strToDate, 4)
        ' Clicks the to-year element to trigger the filled search.
        WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")

ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox(Err.Description)
        Resume ExitHandler
    End Sub


End Class
