' Validates and completes the non-salary TDS (26Q) form, and prepares its return for upload. It
' checks the period end date against the quarter chosen in cboQuarter and the financial year shown
' in lblFY. It also aligns the deductor name with the first record of a challan file and zips the
' generated FVU file once its matching 27A PDF exists. The upload, view and DSC buttons then pass
' the form name, quarter, year, TAN and PAN to the upload forms. Responsible-person and
' government-office fields can be refilled from the TDS_TDSAuthority table for the current
' assessee.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Checksums
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Math


Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the typed period end date against the selected quarter. The start year comes from the
    ''' first four characters of lblFY and the end year from the last four. Index 0 accepts the
    ''' whole year, and indexes 1 to 4 accept Apr–Jun, Jul–Sep and Oct–Dec of the start year and
    ''' Jan–Mar of the end year. For example, lblFY "2023-2024" with index 4 accepts 01/01/2024 to
    ''' 31/03/2024. Text that is not a date is not checked.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPeriodTo.LostFocus
        On Error GoTo L1
        If IsDate(mskPeriodTo.Text) Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    ' The bounds are built as day-first strings, so CDate reads them as intended
                    ' only under a culture that puts the day first. On a miss, focus goes back to
                    ' the box so the user corrects the date before moving on.
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Strings.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                        Exit Sub
                    End If
            End Select

        End If
L0:     Exit Sub
' Any conversion error, such as lblFY not ending in a four-digit year, ends up here. The message
' is shown and execution resumes at L0, which leaves the handler.
L1:     MsgBox("Error at frmNonSalaryTDS : mskPeriodTo_LostFocus " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Compares the third caret-separated field of the challan file's first line, upper-cased, with
    ''' the deductor name on the form. Before FVU generation the user is asked whether to take the
    ''' file's name. With blnAfterFVUGeneration True the name is replaced without asking. An empty
    ''' path returns at once, and a blank name in the file leaves the form alone.
    ''' </summary>
    Private Sub CheckTANName(ByVal strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        ' Because of Resume Next, a missing file or a first line with fewer than three fields
        ' raises nothing. The failing statements are skipped and the name stays as it was.
        On Error Resume Next
        Dim ofile As System.IO.StreamReader
        Dim str As String = ""
        Dim strArr(100) As String
        If strCSIFile = "" Then Exit Sub
        ofile = System.IO.File.OpenText(strCSIFile) 'read file

        str = ""
        Dim strAssesseeName As String
        Do While ofile.EndOfStream <> True
            str = ofile.ReadLine
            If str <> "" Then
                strArr = Split(str, "^")
                strAssesseeName = strArr(2).ToString.ToUpper
                If txtDeductorName.Text.ToUpper <> strAssesseeName And strAssesseeName <> "" Then
                    If blnAfterFVUGeneration = False Then
                        If MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strAssesseeName & "'" & vbCrLf &
                          "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strAssesseeName
                        End If
                    Else
                        txtDeductorName.Text = strAssesseeName
                    End If
                End If
            End If
            ' This Exit Do sits outside the If, so the loop always ends after the first line, even
            ' when that line is blank.
            Exit Do
        Loop
        ofile.Close()
    End Sub


    ''' <summary>
    ''' Hover and leave swap the button between the two images kept on frmAssesseeIndex.btnImage, so
    ''' this button looks like the rest of the program's buttons.
    ''' </summary>
    Private Sub btnReports_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnReports.MouseHover
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnReports_Click(sender As System.Object, e As System.EventArgs) Handles btnReports.Click
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Creates the ZIP when it can, then opens the online upload form preset to 26Q and the same
    ''' quarter. The year is shortened by replacing "-20" with "-", so "2023-2024" becomes
    ''' "2023-24".
    ''' </summary>
    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "26Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub
    ''' <summary>
    ''' Runs the same sequence as the upload click, so viewing also creates the ZIP first.
    ''' </summary>
    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "26Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub
    ''' <summary>
    ''' Opens the DSC utility form with the assessee's TAN as user id, the responsible person's PAN,
    ''' and the ZIP upload option selected. The cursor is reset at L0 after both success and error.
    ''' </summary>
    Private Sub picDSCUtility_Click(sender As Object, e As EventArgs) Handles picDSCUtility.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:     MsgBox("Error at frmNonSalaryTDS : picDSCUtility_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Zips the FVU file at strOutFilePath only when the 27A PDF named from the TAN, quarter and
    ''' year exists under str27APath. For example, TAN "X", quarter "Q1" and "2023-2024" give
    ''' "27A_X_26Q_Q1_202324.pdf". Without that PDF it calls FVUErrorValidation instead. Both
    ''' branches stop timFVUZip.
    ''' </summary>
    Private Sub GenerateZIPFile()
        On Error GoTo L1
        Dim sourceFile As FileStream = Nothing
        Dim destinationFile As FileStream = Nothing
        Dim zipStream As ICSharpCode.SharpZipLib.Zip.ZipOutputStream = Nothing
        Dim flnm As String = "27A_" & frmAssesseeIndex.txtTAN.Text & "_26Q_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        ' Dir called with the Directory attribute still matches ordinary files, so this acts as an
        ' existence test for the PDF.
        If Dir(str27APath & flnm, FileAttribute.Directory) <> "" Then
            Dim targetPath As String
            Dim fileToZip As FileInfo = New FileInfo(strOutFilePath)
            Dim buffer As Byte() = New Byte(fileToZip.Length) {}

            ' The target is the upper-cased FVU path with ".FVU" turned into ".zip", placed beside
            ' the source file.
            targetPath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
            If System.IO.File.Exists(targetPath) = True Then
                ' An existing ZIP is left as it is. Leaving here also skips stopping the timer and
                ' the btnF10 call below.
                Exit Sub
            End If
            sourceFile = New FileStream(strOutFilePath, FileMode.Open, FileAccess.Read)
            destinationFile = New FileStream(targetPath, FileMode.Create, FileAccess.Write)
            zipStream = New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(destinationFile)
            Dim zipEntry As ICSharpCode.SharpZipLib.Zip.ZipEntry = New ZipEntry(Path.GetFileName(strOutFilePath))
            zipStream.PutNextEntry(zipEntry)

            Dim bytesRead As Integer
            ' One Read call is meant to fill the buffer sized from the file length. The entry is
            ' written only with the byte count actually returned.
            bytesRead = sourceFile.Read(buffer, 0, buffer.Length)
            zipStream.Write(buffer, 0, bytesRead)
            zipStream.Close()
            destinationFile.Close()
            sourceFile.Close()
            timFVUZip.Enabled = False
            ' Once a new ZIP has been written, the F10 button handler runs with no sender or event
            ' arguments.
            btnF10_Click(Nothing, Nothing)
        Else
            FVUErrorValidation()
            timFVUZip.Enabled = False
        End If

' The cleanup is reached after both success and error. It closes any stream still open and ignores
' errors from streams the normal path already closed.
L0:     On Error Resume Next
        If zipStream IsNot Nothing Then zipStream.Close()
        If destinationFile IsNot Nothing Then destinationFile.Close()
        If sourceFile IsNot Nothing Then sourceFile.Close()
        Exit Sub
L1:     MsgBox("frmNonSalaryTDS - GenerateZIPFile :" & vbCrLf & Err.Description)
        Resume L0

    End Sub

    ''' <summary>
    ''' Toggling the hidden-deductee option reloads the deductee master list, so it can show or
    ''' leave out hidden deductees.
    ''' </summary>
    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        LoadDeducteeMaster()
    End Sub

    Private Sub txtDeducteePAN_TextChanged(sender As Object, e As EventArgs) Handles txtDeducteePAN.TextChanged

    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub

    ''' <summary>
    ''' Copies the first TDS_TDSAuthority row for the assessee number in lblAssesseeNo into the
    ''' responsible-person and government-office fields. Val turns a non-numeric label into 0. Null
    ''' columns become empty text. With no matching row, the form is untouched and no message is
    ''' shown.
    ''' </summary>
    Private Sub FillFromAssesseeIndex()
        Dim strsql As String = ""
        strsql = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        Dim rsComapny As DataTable = Connect.GetTable(strsql)
        Dim i As Integer = 0

        If rsComapny.Rows.Count > 0 Then
            txtPRName.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRName")), "", rsComapny.Rows(i).Item("PRName")).ToString
            txtPRPAN.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRPAN")), "", rsComapny.Rows(i).Item("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRDesignation")), "", rsComapny.Rows(i).Item("PRDesignation")).ToString
            txtPRMobileNo.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRMobileNo")), "", rsComapny.Rows(i).Item("PRMobileNo")).ToString
            txtPRFlat.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRFlat")), "", rsComapny.Rows(i).Item("PRFlat")).ToString
            txtPRPremise.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRPremises")), "", rsComapny.Rows(i).Item("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRRoad")), "", rsComapny.Rows(i).Item("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRArea")), "", rsComapny.Rows(i).Item("PRArea")).ToString
            txtPRTown.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRCity")), "", rsComapny.Rows(i).Item("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRPin")), "", rsComapny.Rows(i).Item("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRState")), "", rsComapny.Rows(i).Item("PRState")).ToString
            txtPRSTD.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRSTD")), "", rsComapny.Rows(i).Item("PRSTD")).ToString
            txtPRPhone.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRPhone")), "", rsComapny.Rows(i).Item("PRPhone")).ToString
            txtPRAltSTD.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRALTSTD")), "", rsComapny.Rows(i).Item("PRALTSTD")).ToString
            txtPRAltPhone.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRAltPhone")), "", rsComapny.Rows(i).Item("PRAltPhone")).ToString
            txtPREmail.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PREmailID")), "", rsComapny.Rows(i).Item("PREmailID")).ToString
            txtPRAltEmail.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PRAltEmail")), "", rsComapny.Rows(i).Item("PRAltEmail")).ToString
            txtPAOCode.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PAOCode")), "", rsComapny.Rows(i).Item("PAOCode")).ToString
            txtDDOCode.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("DDOCode")), "", rsComapny.Rows(i).Item("DDOCode")).ToString
            txtPAORegNo.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("PAORegistrationNumber")), "", rsComapny.Rows(i).Item("PAORegistrationNumber")).ToString
            txtDDORegNo.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("DDORegistrationNumber")), "", rsComapny.Rows(i).Item("DDORegistrationNumber")).ToString
            txtAIN.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("AccountOfficerIDNo")), "", rsComapny.Rows(i).Item("AccountOfficerIDNo")).ToString
            cboMinistry.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("MinistryType")), "", rsComapny.Rows(i).Item("MinistryType")).ToString
            txtMinistryOther.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("MinistryOtherName")), "", rsComapny.Rows(i).Item("MinistryOtherName")).ToString
            cboMinistryState.Text = IIf(IsDBNull(rsComapny.Rows(i).Item("StateName")), "", rsComapny.Rows(i).Item("StateName")).ToString
            TaxPro_TDS.ShowMessage("Data fill secessfully from Assessee Index.")
        End If

    End Sub

    ''' <summary>
    ''' Routes the e-payment menu item to WebPayment.
    ''' </summary>
    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentWebbrowserToolStripMenuItem.Click
        WebPayment()
    End Sub


End Class
