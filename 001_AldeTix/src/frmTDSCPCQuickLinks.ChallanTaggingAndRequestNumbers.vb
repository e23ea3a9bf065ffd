' Opens TRACES pages (a default summary view, tag/replace challan and track challan) with the
' master's user ID, password and TAN, and fills request-number and PRN boxes from the database. A
' non-empty strWebbrowser sends each link to a DriverForAutomation routine; otherwise the embedded
' WebBrowser on frmWebTDSCPC is driven directly. The request-number boxes come from GetReqNo,
' which reads TDS_RequestDetails, a table CheckRequestDetailsTable creates when it is absent.
' blnIsMySql chooses between SqlDataReader and MySqlDataReader queries throughout. Changing any of
' the three request combos refreshes all four request boxes, and changing cboFY reloads the PRN
' and related data.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The link handler runs in a fixed order: license check, credential check, then one of two
    ''' browser paths. Errors before the Resume Next below go silently to EarlyExit.
    ''' </summary>
    Private Sub lblViewDefaultSummary_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        'Open www.tdscpc.gov.in in a browser and automate Default Demand View
        On Error GoTo EarlyExit

        ' An expired demo stops every link before any credential or browser work.
        If (LicenseType = License_Type.DEMO_EXPIRED) Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False

        Dim strUserID As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text

        ' Either field left blank shows the message and stops before any browser is opened.
        ' Because Or evaluates both sides, both Text values are always read.
        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Any non-empty browser name takes the driver route. Only an empty value uses the embedded
        ' WebBrowser.
        If strWebbrowser <> "" Then
            ViewDefaultSummaryByChrome()
        Else
            'If there is an existing instance
            On Error Resume Next

            ' From here, On Error Resume Next is in force, so a failing DOM lookup skips only that
            ' statement and the rest of the filling still runs. Both branches do the same Show and
            ' BringToFront; the default form instance is used either way.
            If frmWebTDSCPC.Visible = True Then
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            Else
                'Create a new
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            End If

            'Navigate to Login Page
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/viewdemandsum.xhtml")
            ' Without these two waits, Document could still be the previous page and the loginForm
            ' lookups would fail. DoEvents keeps the UI pumping while polling.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            ' The element named ded in loginForm is checked before credentials are entered; the
            ' other two handlers do not set it.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True

            'enter login details
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            ' Each onchange is called after its value is set so the page's own handlers see the
            ' value as if typed.
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

            'enter TAN
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text
            ' Only this handler raises onchange on userId a second time, through GetElementById,
            ' after the TAN is filled.
            frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")
        End If

' Reached by any error before the Resume Next; the sub ends with no message.
EarlyExit:
    End Sub
    ''' <summary>
    ''' Sends the three login values to the tag-challan page through the driver, then polls the
    ''' driver URL until it contains that page's address.
    ''' </summary>
    Sub TagReplaceChallanByChrome()
        Dim objDriver As New DriverForAutomation(strWebbrowser)  '"Chrome" or "FireFox"
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/tagchallan.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        'wait until LogOn
        While (objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/tagchallan.xhtml") = False)
            ' An empty URL is taken as a failed login. DisposeForDriver runs before this exit
            ' returns.
            If objDriver.Url = "" Then
                'Error in Login; So exit
                objDriver.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If
            ' Each pass re-reads objDriver.Url. DoEvents keeps the form responsive, since this
            ' loop blocks the UI thread otherwise.
            Application.DoEvents()
        End While
        ' The driver is disposed on the success path as well, so both ways out of this sub release
        ' it.
        objDriver.DisposeForDriver(strWebbrowser)   'Dispose to avoid taking IE as default
    End Sub

    ''' <summary>
    ''' Same flow as the default summary handler but for the tag/replace challan page. There is no
    ''' ded check and no extra onchange after the TAN.
    ''' </summary>
    Private Sub lblTagReplaceChallan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTagReplaceChallan.LinkClicked
        'Open www.tdscpc.gov.in in a browser and automate Tag / Replace Challan
        On Error GoTo EarlyExit

        If (LicenseType = License_Type.DEMO_EXPIRED) Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False

        Dim strUserID As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text

        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A non-empty browser name hands off to TagReplaceChallanByChrome; the embedded path below
        ' is skipped.
        If strWebbrowser <> "" Then
            TagReplaceChallanByChrome()
        Else
            'If there is an existing instance
            On Error Resume Next

            If frmWebTDSCPC.Visible = True Then
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            Else
                'Create a new
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            End If

            'Navigate to Login Page
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/tagchallan.xhtml")
            ' The page must finish loading before loginForm exists to be filled.
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            'enter login details
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

            'enter TAN
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        End If

' Errors raised before the Resume Next end here silently.
EarlyExit:
    End Sub

    ''' <summary>
    ''' Same pattern as TagReplaceChallanByChrome, but for the track-challan address. It ends when
    ''' the URL contains that address, or on an empty URL.
    ''' </summary>
    Sub TrackTagReplaceChallanByChrome()
        Dim objDriver As New DriverForAutomation(strWebbrowser)  '"Chrome" or "FireFox"
        objDriver.Navigate("https://www.tdscpc.gov.in/app/ded/trackchallan.xhtml")
        objDriver.PerformsendKeysById("userId", txtUserID.Text)
        objDriver.PerformsendKeysById("psw", txtPassword.Text)
        objDriver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        'wait until LogOn
        While (objDriver.Url.Contains("https://www.tdscpc.gov.in/app/ded/trackchallan.xhtml") = False)
            ' An empty URL ends the wait here too, and DisposeForDriver runs on this path.
            If objDriver.Url = "" Then
                'Error in Login; So exit
                objDriver.DisposeForDriver(strWebbrowser)
                Exit Sub
            End If
            Application.DoEvents()
        End While
        ' Disposed on the normal exit too, matching the empty-URL exit above.
        objDriver.DisposeForDriver(strWebbrowser)   'Dispose to avoid taking IE as default
    End Sub

    ''' <summary>
    ''' Same sequence as the tag/replace handler, with the track-challan page as the target.
    ''' </summary>
    Private Sub lblTrackTagReplaceChallan_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblTrackTagReplaceChallan.LinkClicked
        'Open www.tdscpc.gov.in in a browser and automate Track challan
        On Error GoTo EarlyExit

        If (LicenseType = License_Type.DEMO_EXPIRED) Then
            MsgBox("Your Demo Version Expired. This link will not work." & vbCrLf & "Contact Northwind Software Ltd - 0100-5550100", MsgBoxStyle.Information)
            Exit Sub
        End If

        blnTANRegistration = False

        Dim strUserID As String = txtUserID.Text
        Dim strPassword As String = txtPassword.Text

        If strUserID = "" Or strPassword = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If strWebbrowser <> "" Then
            TrackTagReplaceChallanByChrome()
        Else
            'If there is an existing instance
            On Error Resume Next

            If frmWebTDSCPC.Visible = True Then
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            Else
                'Create a new
                frmWebTDSCPC.Show()
                frmWebTDSCPC.BringToFront()
            End If

            'Navigate to Login Page
            frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
            ' After navigation, the IsBusy and ReadyState waits must finish before loginForm is
            ' read.
            frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/trackchallan.xhtml")
            While frmWebTDSCPC.WebBrowser1.IsBusy
                Application.DoEvents()
            End While

            While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
                Application.DoEvents()
            End While

            'enter login details
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = strUserID.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPassword.ToString
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

            'enter TAN
            frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text

        End If

' Errors before the Resume Next end the handler here without a message.
EarlyExit:
    End Sub

    ''' <summary>
    ''' Each of the four boxes is filled by a separate query that differs only in the ReqFileProcess
    ''' value passed as strType. The three combos' current text is read each time, so a blank combo
    ''' simply matches nothing.
    ''' </summary>
    Private Sub cboFYRequest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFYRequest.SelectedIndexChanged
        'Load ReqNo
        txtReqNo.Text = GetReqNo("NSDL", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16A.Text = GetReqNo("Bulk Form 16A", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16.Text = GetReqNo("Bulk Form 16", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNoJust.Text = GetReqNo("Just", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
    End Sub
    ''' <summary>
    ''' Returns the highest numeric ReqNo among Available rows for this assessee, FY, form, quarter
    ''' and process. For example, rows "9" and "12" sort as 12 then 9 by the numeric cast, so "12"
    ''' is returned, whereas a text sort would give "9". It returns "" when no row matches or ReqNo
    ''' is null. lblAssesseeNo.Text is inserted unquoted, so it must hold a number or the query
    ''' errors into ErrPart.
    ''' </summary>
    Private Function GetReqNo(ByVal strType As String, ByVal ReqFY As String, ByVal ReqForm As String, ByVal ReqQuarter As String) As String
        'Function to get Request No

        On Error GoTo ErrPart
        Dim strSelect As String = ""
        Dim reader As SqlDataReader
        Dim mysqlrdr As MySqlDataReader

        If blnIsMySql = False Then
            GetReqNo = ""
            ' Doubling single quotes keeps values such as an apostrophe inside the SQL literal.
            ' Convert(int,...) is SQL Server syntax; a non-numeric ReqNo among matched rows makes
            ' this conversion raise an error.
            strSelect = "Select * From TDS_RequestDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And ReqFY ='" & Replace(ReqFY, "'", "''") & "' And ReqForm='" & Replace(ReqForm, "'", "''") & "' And ReqQuarter='" & Replace(ReqQuarter, "'", "''") & "' And ReqFileProcess='" & Replace(strType, "'", "''") & "' And ReqStatus='Available' Order By Convert(int,ReqNo) Desc"
            reader = Connect.GetReader(strSelect)
            If reader.Read Then
                ' Only the first row is read because the ORDER BY puts the largest number first.
                GetReqNo = IIf(IsDBNull(reader.Item("ReqNo")) = True, "", reader.Item("ReqNo"))
            End If
            reader.Close()
        Else
            GetReqNo = ""
            ' The MySQL branch uses CAST(... as unsigned) for the same numeric ordering.
            strSelect = "Select * From TDS_RequestDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And ReqFY ='" & Replace(ReqFY, "'", "''") & "' And ReqForm='" & Replace(ReqForm, "'", "''") & "' And ReqQuarter='" & Replace(ReqQuarter, "'", "''") & "' And ReqFileProcess='" & Replace(strType, "'", "''") & "' And ReqStatus='Available' Order By CAST(ReqNo as unsigned) Desc"
            mysqlrdr = Connect.GetReaderMysql(strSelect)
            If mysqlrdr.Read Then
                GetReqNo = IIf(IsDBNull(mysqlrdr.Item("ReqNo")) = True, "", mysqlrdr.Item("ReqNo"))
            End If
            mysqlrdr.Close()
        End If

        ' Skips ErrPart on success; on error, a message box is shown and the "" set earlier is
        ' returned.
        Exit Function
ErrPart:
        MsgBox("Error at frmTDSCPCQuickLinks : GetReqNo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Function
    ''' <summary>
    ''' Ensures TDS_RequestDetails exists. Every column except AssesseeNo is nvarchar(50), which is
    ''' why GetReqNo casts ReqNo to a number to sort it.
    ''' </summary>
    Private Sub CheckRequestDetailsTable()
        'To check if the Request Details Table is created. If not create it.
        On Error GoTo ErrPart

        Dim strTableName As String = "TDS_RequestDetails"
        Dim strCreateTable As String
        ' The connection is checked before the catalog query or CREATE runs.
        DataGateway.CheckDatabaseConnection()
        ' This catalog query is only used by the SQL Server branch; the MySQL branch overwrites
        ' strCreateTable.
        strCreateTable = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then
            Dim reader As SqlDataReader
            reader = Connect.GetReader(strCreateTable)
            ' The reader is closed on both branches, so no reader is open when the CREATE runs.
            If reader.HasRows Then
                reader.Close()
            Else
                reader.Close()
                strCreateTable = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                                    "[AssesseeNo] [bigint] NULL," & _
                                                    "[TAN] [nvarchar](50) NULL," & _
                                                    "[ReqDate] [nvarchar](50) NULL," & _
                                                    "[ReqNo] [nvarchar](50) NULL," & _
                                                    "[ReqFY] [nvarchar](50) NULL," & _
                                                    "[ReqQuarter] [nvarchar](50) NULL," & _
                                                    "[ReqForm] [nvarchar](50) NULL," & _
                                                    "[ReqFileProcess] [nvarchar](50) NULL," & _
                                                    "[ReqStatus] [nvarchar](50) NULL" & _
                                            ") ON [PRIMARY]"
                Connect.RunSql(strCreateTable)
            End If
        Else
            ' MySQL needs no lookup first because IF NOT EXISTS makes a repeat run do nothing.
            strCreateTable = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                                                    "AssesseeNo bigint NULL," & _
                                                    "TAN nvarchar(50) NULL," & _
                                                    "ReqDate nvarchar(50) NULL," & _
                                                    "ReqNo nvarchar(50) NULL," & _
                                                    "ReqFY nvarchar(50) NULL," & _
                                                    "ReqQuarter nvarchar(50) NULL," & _
                                                    "ReqForm nvarchar(50) NULL," & _
                                                    "ReqFileProcess nvarchar(50) NULL," & _
                                                    "ReqStatus nvarchar(50) NULL" & _
                                            ")"
            Connect.RunSql(strCreateTable)
        End If

        Exit Sub
ErrPart:
        ' Any failure in the check or the CREATE is reported here and the table may remain absent.
        MsgBox("Error at frmTDSCPCQuickLinks : CheckRequestDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Same four-box refresh as the FY combo, so any of the three combos changing keeps the boxes
    ''' consistent.
    ''' </summary>
    Private Sub cboQuarterRequest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarterRequest.SelectedIndexChanged
        'Load ReqNo
        txtReqNo.Text = GetReqNo("NSDL", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16A.Text = GetReqNo("Bulk Form 16A", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16.Text = GetReqNo("Bulk Form 16", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNoJust.Text = GetReqNo("Just", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
    End Sub

    ''' <summary>
    ''' Same refresh when the form combo changes.
    ''' </summary>
    Private Sub cboFormRequest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormRequest.SelectedIndexChanged
        'Load ReqNo
        txtReqNo.Text = GetReqNo("NSDL", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16A.Text = GetReqNo("Bulk Form 16A", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNo16.Text = GetReqNo("Bulk Form 16", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
        txtReqNoJust.Text = GetReqNo("Just", cboFYRequest.Text, cboFormRequest.Text, cboQuarterRequest.Text)
    End Sub

    ''' <summary>
    ''' Reloads the PRN first, then challan details and PAN amounts, passing blnRevised to both.
    ''' </summary>
    Public Sub cboFY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        'Load PRN and Challan Details
        LoadReceiptNumber()
        LoadChallanDetails(blnRevised)
        LoadPANAmountData(blnRevised)
    End Sub
    ''' <summary>
    ''' Puts the AckNo of the first original return filed for the chosen FY, quarter and form into
    ''' txtPRN.
    ''' </summary>
    Sub LoadReceiptNumber()
        'Load PRN for Return period
        On Error GoTo ErrPart
        Dim strSelect As String
        Dim reader As SqlDataReader
        Dim mysqlrdr As MySqlDataReader

        Dim intCount As Integer = 0

        ' Index 0 in any of the three combos means nothing is chosen. This exits before txtPRN is
        ' cleared, so an earlier PRN stays visible.
        If cboFY.SelectedIndex = 0 Or cboQuarter.SelectedIndex = 0 Or cboFormType.SelectedIndex = 0 Then Exit Sub

        txtPRN.Text = ""

        ' Each combo value maps to a TDSForm value with a "Form " prefix; for example, "24Q"
        ' queries TDSForm 'Form 24Q' with ReturnStatus 'Original Return Filed'.
        If cboFormType.Text = "26Q" Then
            strSelect = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & Replace(cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 26Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        ElseIf cboFormType.Text = "27Q" Then
            strSelect = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & Replace(cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        ElseIf cboFormType.Text = "24Q" Then
            strSelect = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & Replace(cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 24Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        ElseIf cboFormType.Text = "27EQ" Then
            strSelect = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & Replace(cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27EQ' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        Else
            ' Any other form type leaves the query empty. The sub then exits with txtPRN already
            ' cleared.
            strSelect = ""
        End If

        If strSelect = "" Then Exit Sub

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            reader = Connect.GetReader(strSelect)
            ' Only the first matching row is used, and a null AckNo gives "".
            If reader.Read Then
                'Populate the values
                txtPRN.Text = IIf(IsDBNull(reader.Item("AckNo")) = True, "", reader.Item("AckNo"))
            End If
            reader.Close()
        Else
            'Execute Query
            mysqlrdr = Connect.GetReaderMysql(strSelect)
            If mysqlrdr.Read Then
                'Populate the values
                txtPRN.Text = IIf(IsDBNull(mysqlrdr.Item("AckNo")) = True, "", mysqlrdr.Item("AckNo"))
            End If
            mysqlrdr.Close()
        End If

        ' Skips the error message on success; on failure, txtPRN may already be blank.
        Exit Sub
ErrPart:
        MsgBox("Error at frmTDSCPCQuickLinks : LoadReceiptNumber " & vbCrLf & Err.Description, MsgBoxStyle.Information)

    End Sub

End Class
