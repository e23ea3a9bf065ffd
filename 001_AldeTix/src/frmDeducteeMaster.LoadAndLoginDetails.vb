' Sets up the deductee master form and fills its deductor and TRACES login fields. On load, the
' form copies its look from frmAssesseeIndex and sizes its panels to the screen's working area. It
' then binds the deductor combo to the distinct assessees, selects lnAssesseeNo and adds
' strAssesseeName to the title. LoadLoginDetails reads one assessee's TAN, TRACES login and
' password into labels, through either SQL Server or MySQL depending on blnIsMySql. On close, the
' browser object is shut down.
Imports System.Data.OleDb
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Syncfusion.XlsIO
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.XlsIO.Implementation
Imports Syncfusion.Drawing
Imports Syncfusion.Pdf.Tables
Imports System.Data.Common
Imports MySql.Data.MySqlClient
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports System.Net.Mail
Imports System.Windows.Forms
Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the browser object is set, it is quit and then stopped; Resume Next lets the form close
    ''' even if either call fails.
    ''' </summary>
    Private Sub frmDeducteeMaster_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next

        If WebBrowser1 <> Nothing Then
            WebBrowser1.quit()
            WebBrowser1.stop()
        End If

    End Sub

    Private Sub frmDeducteeMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Load
        ' These flags and the counter are reset on every load, so a reopened form starts with no
        ' pending change and a zero count.
        blnChange = False
        intCount = 0
        blnUseIEMediumInstance = False
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackColor = frmAssesseeIndex.BackColor
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPANVerification.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnStopWaitCursor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnLoginToTRACES.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' Sizes follow the working area, which excludes the taskbar; a working area 1366 wide
        ' gives Panel1 and Panel2 a width of 1356 and Panel3 a width of 1338.
        Panel1.Width = My.Computer.Screen.WorkingArea.Width - 10
        Panel2.Width = My.Computer.Screen.WorkingArea.Width - 10
        Panel3.Width = My.Computer.Screen.WorkingArea.Width - 28
        Panel3.Height = My.Computer.Screen.WorkingArea.Height - 220
        Panel1.Height = My.Computer.Screen.WorkingArea.Height - 75
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        optSalary.Checked = True
        ' The combo must be bound before SelectedValue is set, because the value is matched
        ' against the AssesseeNo column; if no row matches, nothing is selected.
        LoadLoginDetailMaster()
        cboDeductor.SelectedValue = lnAssesseeNo
        Me.Text = Me.Text & "- " & strAssesseeName
Err_Height:
        Exit Sub
' Any load error shows a message and then resumes at Err_Height, which only exits.
Err_Load:
        MsgBox("Error at frmDeducteeMaster : frmDeducteeMaster_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Height
    End Sub
    Private Sub LoadLoginDetailMaster()
        On Error Resume Next
        ' Clearing the source first leaves the combo empty when the query returns no rows.
        cboDeductor.DataSource = Nothing
        Dim StrSQL As String
        StrSQL = "Select DISTINCT Assessee_Name,AssesseeNo From TDS_AssesseeInfo ORDER BY Assessee_Name"
        Dim ds As DataTable
        ds = Connect.GetTable(StrSQL)
        ' Until this line, errors are skipped, so a failed GetTable leaves ds as Nothing; reading
        ' ds.Rows then raises an error that goes to ErrHandler.
        On Error GoTo ErrHandler
        If ds.Rows.Count > 0 Then
            cboDeductor.DataSource = ds
            cboDeductor.DisplayMember = "Assessee_Name"
            cboDeductor.ValueMember = "AssesseeNo"
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmDeducteeMaster : LoadLoginDetailMaster " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub
    Private Sub LoadLoginDetails(ByVal intAssesseeNumber As Integer)
        On Error GoTo ErrHandler
        ' Only the first row returned is read; if none is found, the three labels keep their
        ' previous text.
        Dim strSQL As String = "Select TAN,TRACESLogin,TRACESPassword From TDS_AssesseeInfo Where AssesseeNo=" & intAssesseeNumber.ToString

        ' Both branches read the same three columns and close their reader before the method
        ' exits.
        If blnIsMySql = False Then
            Dim sqlrdr As SqlDataReader
            sqlrdr = Connect.GetReader(strSQL)
            If sqlrdr.Read = True Then
                lblLoginTAN.Text = sqlrdr.Item("TAN").ToString
                lblLoginUserID.Text = sqlrdr.Item("TRACESLogin").ToString
                lblLoginPassword.Text = sqlrdr.Item("TRACESPassword").ToString
            End If
            sqlrdr.Close()
            sqlrdr = Nothing
        Else
            Dim SQLRDRmysql As MySqlDataReader
            SQLRDRmysql = Connect.GetReaderMysql(strSQL)
            If SQLRDRmysql.Read = True Then
                lblLoginTAN.Text = SQLRDRmysql.Item("TAN").ToString
                lblLoginUserID.Text = SQLRDRmysql.Item("TRACESLogin").ToString
                lblLoginPassword.Text = SQLRDRmysql.Item("TRACESPassword").ToString

            End If
            SQLRDRmysql.Close()
            SQLRDRmysql = Nothing
        End If

ExitHandler:
        On Error Resume Next

        Exit Sub
ErrHandler:
        MsgBox("Error at frmDeducteeMaster : LoadLoginDetailMaster " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler

    End Sub
End Class
