' Imports a tab-delimited Form 15H income details file for the assessee, FY, quarter and return
' type shown on the form, and also handles the form's template link, upload button and button
' hover images. The import reads the file into an empty DataTable shaped by a select that matches
' no ID. It then deletes the stored rows for that key, saves the new rows and calls
' LoadIncomeDetails. Check15HMainTable creates the TDS_Form15HSupMain table on SQL Server or MySQL
' if it is absent. LoadAckNo reads the acknowledgement number from that table and falls back to
' GetPreviousPRN.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    Private Sub Import15HIncomeDetailsTabDelimitedFile()
        ' Any error jumps to L1, which shows the message and resumes at L0 so the open reader is
        ' still closed.
        On Error GoTo L1
        Dim intSerialNo As Integer = 1
        Dim strSourceFileName As String
        Dim olddbtrs As OpenFileDialog = New OpenFileDialog
        olddbtrs.Filter = "Form 15H Income Details Tab Delimited Files (*.txt)| *.txt"
        olddbtrs.FilterIndex = 1
        If olddbtrs.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        strSourceFileName = olddbtrs.FileName
        Dim oFile As StreamReader
        ' The file is opened before the user confirms, so answering No goes to L0 to close it
        ' rather than exiting directly.
        oFile = File.OpenText(olddbtrs.FileName)
        If MsgBox("This will clear the Form 15H Income Details Table and Fill from the File you are importing." & vbCrLf &
               "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "TaxPro e-TDS") = MsgBoxResult.No Then GoTo L0
        Dim strUpdate As String
        Dim strTableName As String = "TDS_Form15HSupIncomeDetail"

        CheckBasicDetilsTable()

        DataGateway.CheckDatabaseConnection()
        Dim lngRecNo As Long = 0
        Dim strData As String
        Dim strFields(100) As String
        Dim lngPos As Long = 0
        Dim lngDataCount As Long = 0
        Dim lngTotalCount As Long = 0
        Dim dt As DataTable = New DataTable

        ' The delete covers only the current assessee, FY, quarter and return type. Single quotes
        ' in the text values are doubled so they cannot end the SQL literal.
        Dim strDelete As String = "Delete from " & strTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY='" & lblFY.Text.Replace("'", "''") & "' And Quarter='" & cboQuarter.Text.Replace("'", "''") & "'And  ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
        ' ID = -1 returns no rows but gives the table's columns, so dt starts empty with a
        ' matching schema. The same string is later passed to UpdateDataSet to save dt.
        strUpdate = "Select * From " & strTableName & " Where ID =-1"
        dt = Connect.GetTable(strUpdate)

        Do While oFile.EndOfStream = False
            strData = oFile.ReadLine
            ' lngRecNo counts every line read, blank ones included, so the first line of the file
            ' is always skipped as a header.
            If strData <> "" And lngRecNo >= 1 Then

                ' A line with no tab gives a single field. Each later column is read only when
                ' lngTotalCount shows it exists.
                strFields = Split(strData, vbTab)
                lngTotalCount = strFields.Length
                If lngTotalCount > 0 Then
                    ' Lines whose first field is blank are dropped without using up a serial
                    ' number, so SrNo stays consecutive.
                    If strFields(0).Trim <> "" Then

                        Dim dr As DataRow = dt.NewRow()

                        lblStatus.Text = "Importing Rec. No." & intSerialNo.ToString
                        ' DoEvents lets the status label repaint during a long import.
                        Application.DoEvents()
                        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr("FY") = lblFY.Text
                        dr("Quarter") = cboQuarter.Text
                        dr("ReturnType") = cboReturnType.Text

                        ' intSerialNo starts at 1 before the loop, so the first imported row gets
                        ' SrNo 1.
                        dr("SrNo") = intSerialNo
                        ' Val gives 0 for a non-numeric first field. For example, "12" becomes
                        ' "000000012", followed by the first four and last two characters of the
                        ' FY text and then the TAN.
                        dr("UIN") = "H" & Format(Val(strFields(0).Trim), "000000000") & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & txtTAN.Text
                        If lngTotalCount > 1 Then dr("IdenficationNum") = strFields(1).Trim
                        If lngTotalCount > 2 Then dr("Section") = strFields(2).Trim
                        ' A non-blank fourth column is used as the nature of income. Otherwise the
                        ' text after the first hyphen in the section field is used, so "S1-Rent"
                        ' gives "Rent". For "A-B-C", Split(...)(1) gives only "B". A section with
                        ' no hyphen leaves the column unset.
                        If lngTotalCount > 3 Then
                            If strFields(3).Trim = "" Then
                                If strFields(2).Trim.Contains("-") Then
                                    dr("NatureofIncome") = strFields(2).Trim.Split("-"c)(1)
                                End If
                            Else
                                dr("NatureofIncome") = strFields(3).Trim
                            End If
                        Else
                            If lngTotalCount > 2 AndAlso strFields(2).Trim.Contains("-") Then
                                dr("NatureofIncome") = strFields(2).Trim.Split("-"c)(1)
                            End If
                        End If

                        ' Val stops at the first character it cannot parse, so "1,500" stores 1
                        ' and text with no number stores 0.
                        If lngTotalCount > 4 Then dr("Amount") = Val(strFields(4).Trim)
                        dt.Rows.Add(dr)
                        intSerialNo += 1
                    End If
                End If
            End If
            ' The counter is advanced for every line, including the header and skipped lines,
            ' which is what makes the header test work.
            lngRecNo += 1
        Loop
        ' Rows are written only here, after the whole file is parsed, using the same select that
        ' built dt. The delete built above also runs only here, so an error while parsing leaves
        ' the stored rows in place.
        Connect.RunSql(strDelete)
        Connect.UpdateDataSet(strUpdate, dt)
        lblStatus.Text = "Please wait loading updated records.."
        lblStatus.Text = "15H Income Details Tab Delimited File Imported Successfully"
        LoadIncomeDetails()
L0:
        ' This is reached on success, when the user declines, and after an error. In each case the
        ' reader is closed once.
        If oFile IsNot Nothing Then oFile.Close()
        Exit Sub
L1:
        MsgBox("frmForm15Hupplement - Import15HIncomeDetailsTabDelimitedFile" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnImportTabDelimitedBasicDetails_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedBasicDetails.Click
        Import15HBasicDetailsTabDelimitedFile()
    End Sub

    Private Sub btnImportTabDelimitedIncomeDetails_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.Click
        Import15HIncomeDetailsTabDelimitedFile()
    End Sub

    Private Sub lnkDownloadTemplate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
        On Error Resume Next
        ' Explorer is given the template download address to open. On Error Resume Next means a
        ' failure to launch it is silently ignored.
        Shell("explorer https://downloads.example/temp/Template15G15H.rar", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnImportTabDelimitedBasicDetails_MouseHover(sender As Object, e As EventArgs) Handles btnImportTabDelimitedBasicDetails.MouseHover
        ' Each hover and leave pair swaps the button background between the Image and the
        ' BackgroundImage of frmAssesseeIndex.btnImage.
        btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTabDelimitedBasicDetails_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTabDelimitedBasicDetails.MouseLeave
        btnImportTabDelimitedBasicDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTabDelimitedIncomeDetails_MouseHover(sender As Object, e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.MouseHover
        btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTabDelimitedIncomeDetails_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTabDelimitedIncomeDetails.MouseLeave
        btnImportTabDelimitedIncomeDetails.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnUploadForm_Click(sender As Object, e As EventArgs) Handles btnUploadForm.Click
        On Error Resume Next
        ' A default browser name is filled in when strWebbrowser has not been set yet.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"

        Dim strwebsitepassword As String
        strwebsitepassword = frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text
        ' The upload form is shown only when the main screen's other-form password box is
        ' non-empty. Otherwise the user is told and nothing opens.
        If strwebsitepassword = "" Then MsgBox("Please enter the password on Login tab Mainscreen") : Exit Sub

        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
    End Sub

    Private Sub btnUploadForm_MouseHover(sender As Object, e As EventArgs) Handles btnUploadForm.MouseHover
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnUploadForm_MouseLeave(sender As Object, e As EventArgs) Handles btnUploadForm.MouseLeave
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub Check15HMainTable()
        On Error GoTo L1
        Dim rd As SqlDataReader

        Dim strupdate As String
        Dim strTableName As String = "TDS_Form15HSupMain"

        DataGateway.CheckDatabaseConnection()
        ' On SQL Server, existence is checked through sys.Tables first. MySQL relies on CREATE
        ' TABLE IF NOT EXISTS instead.
        If blnIsMySql = False Then
            strupdate = "Select * from sys.Tables where name ='" & strTableName & "'"
            rd = Connect.GetReader(strupdate)
            ' The reader is closed on both paths before another command runs on the connection.
            If rd.HasRows Then rd.Close() : Exit Sub
            rd.Close()
            strupdate = "CREATE TABLE [dbo].[" & strTableName & _
                        "]([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[AssesseeNo] [bigint] NOT NULL," & _
                        "[FY] [nvarchar](20) NOT NULL," & _
                        "[Quarter] [nvarchar](10) NULL," & _
                        "[ReturnType] [nvarchar](10) NULL," & _
                        "[AckNo] [nvarchar](125) NULL," & _
                        "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED([ID] Asc)" & _
                        "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) " & _
                        "ON [PRIMARY]"
            Connect.RunSql(strupdate)

        Else
            strupdate = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT," & _
                        "AssesseeNo bigint NOT NULL," & _
                        "FY nvarchar(20) NOT NULL," & _
                        "Quarter nvarchar(10) NULL," & _
                        "ReturnType nvarchar(10) NULL," & _
                        "AckNo nvarchar(125) NULL ,PRIMARY KEY (`ID`));"

            Connect.RunSql(strupdate)
            ' Only the MySQL branch calls this helper after creating the table.
            clsCreateTable.AddAutoIcrementinID(strTableName)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : Check15HMainTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub LoadAckNo()
        On Error GoTo L1

        Dim strQuery As String
        Dim reader As SqlDataReader
        ' Only SQL Server is queried. On MySQL, txtAckNo keeps whatever text it already had.
        If Not blnIsMySql Then
            strQuery = "Select AckNo From TDS_Form15HSupMain Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                       " And FY='" & lblFY.Text.Replace("'", "''") & "' And Quarter='" & cboQuarter.Text.Replace("'", "''") & "' And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'"
            DataGateway.CheckDatabaseConnection()
            reader = Connect.GetReader(strQuery)
            ' Only the first matching row is read. If no row matches, the box is cleared so that
            ' the fallback below can apply.
            If reader.Read Then
                txtAckNo.Text = reader("AckNo").ToString
            Else
                txtAckNo.Text = ""
            End If
            reader.Close()
            ' GetPreviousPRN is asked for a value both when no row exists and when the stored
            ' AckNo is empty.
            If txtAckNo.Text = "" Then txtAckNo.Text = GetPreviousPRN("15H", lblFY.Text, cboQuarter.Text, False)
        Else
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : Check15HMainTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
