' Handles the return-related actions of the salary TDS form: loading transactions, opening
' reports, checking the deductor name against a challan file, copying responsible-person details
' from the authority table, and zipping the generated return file for upload. GenerateZIPFile
' relies on values set elsewhere in the class (str27APath, strOutFilePath) and on the TAN, quarter
' and FY controls. The upload and view pictures both build the zip first and then prefill the
' online upload form with form 24Q, the quarter and a shortened FY. Failures in most handlers are
' reported through On Error blocks that show a message box.
Imports System.Math
Imports SmartGrid2007
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Data.OleDb
Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Checksums
Imports System.IO.Compression
Imports RestSharp
Imports System.Security.Cryptography.X509Certificates
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Net.Mime.MediaTypeNames
Imports System.Security
Imports Microsoft.VisualBasic

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub btnViewData_Click(sender As System.Object, e As System.EventArgs) Handles btnViewData.Click
        ' An error while loading transactions is shown in a message box, and Resume L0 then leaves
        ' the handler normally.
        On Error GoTo L1
        LoadAllTransaction()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : btnViewData_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        ' Reports are opened by calling the MDI parent's corporate report menu handler directly,
        ' so this button behaves exactly like that menu item.
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    Private Sub btnReports_MouseHover(sender As Object, e As EventArgs) Handles btnReports.MouseHover
        ' Hover shows the button image held on the assessee index form, and MouseLeave restores
        ' that control's background image.
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(sender As Object, e As EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Reads the challan CSI file and checks the deductor name in the third caret-separated field
    ''' of its first non-blank line against the form's deductor name, ignoring case. Before FVU
    ''' generation the user is asked whether to replace the form value; afterwards it is replaced
    ''' without asking. An empty name in the file is ignored.
    ''' </summary>
    Private Sub CheckTANName(strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        ' Any runtime error, such as a missing file, is skipped and execution continues with the
        ' next statement.
        On Error Resume Next
        Dim stream As StreamReader
        Dim ss As String = ""
        Dim ff() As String = New String(100) {}
        Dim strDeductorName As String
        ' An empty path returns at once, before any file is opened.
        If strCSIFile = "" Then Exit Sub
        stream = System.IO.File.OpenText(strCSIFile)
        If stream Is Nothing Then Exit Sub
        Do While stream.EndOfStream <> True
            ss = stream.ReadLine()
            ' Blank lines are skipped; Exit Do below ends the loop after the first non-blank line,
            ' so later lines are never read.
            If ss = "" Then
            Else
                ff = Split(ss, "^")
                strDeductorName = ff(2).ToString.ToUpper
                If (txtDeductorName.Text.ToUpper <> strDeductorName) And strDeductorName <> "" Then
                    If blnAfterFVUGeneration = False Then
                        If MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strDeductorName & "'" & vbCrLf & _
                                          "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strDeductorName
                        End If
                    Else
                        txtDeductorName.Text = strDeductorName
                    End If
                End If
                Exit Do
            End If
        Loop
        stream.Close()
    End Sub

    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        ' The zip step runs before the upload form opens. If the 27A PDF is missing it runs
        ' validation instead, and the upload form still opens.
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "24Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        ' Replacing "-20" with "-" shortens a label such as "AAAA-20CC" to "AAAA-CC", the form the
        ' upload form's year box receives.
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "24Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    Private Sub picDSCUtility_Click(sender As Object, e As EventArgs) Handles picDSCUtility.Click
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor

        ' The DSC utility form is prefilled with the TAN as user id and the responsible person's
        ' PAN, and switched to zip upload mode.
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True

        frmTDSSec194C.Show()
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : picDSCUtility_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub GenerateZIPFile()
        On Error GoTo L1
        Dim varFV24Q As String

        Dim strFVUFilePath As String
        Dim strZipFilePath As String

        ' The expected 27A PDF name joins TAN, form, quarter and year. The year is the first four
        ' characters of the FY label plus its last two, so "AAAA-BBCC" gives "AAAACC".
        varFV24Q = "27A_" & frmAssesseeIndex.txtTAN.Text & "_24Q_" & Me.cboQuarter.Text & "_" & Strings.Left(Me.lblFY.Text, 4) & Strings.Right(Me.lblFY.Text, 2) & ".pdf"
        ' Dir returns an empty string when the PDF is absent. Then the FVU error validation runs,
        ' the zip timer is stopped and no archive is built.
        If Dir(str27APath & varFV24Q, FileAttribute.Directory) = "" Then
            FVUErrorValidation()
            Me.timFVUZip.Enabled = False
            Exit Sub
        End If


        Dim fIn As FileStream
        Dim fOut As FileStream
        Dim zipStream As ZipOutputStream
        Dim zipItem As ZipEntry

        ' The return file's length sizes the buffer. A VB array declared with upper bound size
        ' holds size+1 bytes, so the whole file fits in one read.
        Dim fi As New IO.FileInfo(strOutFilePath)
        Dim size As Long = fi.Length

        Dim buffer(CInt(size)) As Byte
        Dim sourceBytes As Integer
        strFVUFilePath = strOutFilePath
        ' The zip path is the upper-cased return path with ".FVU" changed to ".zip", so
        ' "c:\out\x.fvu" becomes "C:\OUT\X.zip".
        strZipFilePath = strFVUFilePath.ToUpper.Replace(".FVU", ".zip")

        ' An existing zip is removed so the archive is rebuilt from the current return file.
        If System.IO.File.Exists(strZipFilePath) Then
            System.IO.File.Delete(strZipFilePath)
        End If

        fIn = New FileStream(strOutFilePath, FileMode.Open, FileAccess.Read)
        fOut = New FileStream(strZipFilePath, FileMode.Create, FileAccess.Write)

        zipStream = New ZipOutputStream(fOut)
        ' The archive holds a single entry named after the return file, without its folder.
        zipItem = New ZipEntry(Path.GetFileName(strOutFilePath))

        zipStream.PutNextEntry(zipItem)
        sourceBytes = fIn.Read(buffer, 0, buffer.Length)
        zipStream.Write(buffer, 0, sourceBytes)

        ' Closing the zip stream first writes the archive's closing records before the file
        ' streams are closed.
        zipStream.Close()
        fOut.Close()
        fIn.Close()

        ' After a successful zip the timer is stopped so it does not trigger again, and the F10
        ' button handler runs.
        timFVUZip.Enabled = False
        btnF10_Click(Nothing, Nothing)
L0:
        Exit Sub
L1:
        ' The streams opened before the failure are closed, so the files are not left locked.
        If fIn IsNot Nothing Then fIn.Close()
        If fOut IsNot Nothing Then fOut.Close()
        MsgBox("frmSalaryTDSComputation - GenerateZIPFile :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Toggling whether hidden deductees are included reloads the deductee list so it matches
        ' the checkbox.
        LoadDeducteeMaster()
    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub

    Private Sub FillFromAssesseeIndex()
        Dim strSQl As String = ""
        ' Val turns a non-numeric assessee number label into 0 instead of raising an error, and
        ' the query uses that number.
        strSQl = "Select * From TDS_TDSAuthority Where AssesseeNo =" & CLng(Val(Me.lblAssesseeNo.Text))
        Dim dtData As DataTable = Connect.GetTable(strSQl)
        Dim i As Integer = 0
        ' Only the first matching row is used. Each DBNull column becomes an empty string, so
        ' fields are overwritten even when the stored value is null.
        If dtData.Rows.Count > 0 Then
            Me.txtPRName.Text = IIf(IsDBNull(dtData.Rows(i)("PRName")) = True, "", dtData.Rows(i)("PRName")).ToString
            Me.txtPRPAN.Text = IIf(IsDBNull(dtData.Rows(i)("PRPAN")) = True, "", dtData.Rows(i)("PRPAN")).ToString
            Me.txtPRDesignation.Text = IIf(IsDBNull(dtData.Rows(i)("PRDesignation")) = True, "", dtData.Rows(i)("PRDesignation")).ToString
            Me.txtPRMobileNo.Text = IIf(IsDBNull(dtData.Rows(i)("PRMobileNo")) = True, "", dtData.Rows(i)("PRMobileNo")).ToString
            Me.txtPRFlat.Text = IIf(IsDBNull(dtData.Rows(i)("PRFlat")) = True, "", dtData.Rows(i)("PRFlat")).ToString
            Me.txtPRPremise.Text = IIf(IsDBNull(dtData.Rows(i)("PRPremises")) = True, "", dtData.Rows(i)("PRPremises")).ToString
            Me.txtPRRoad.Text = IIf(IsDBNull(dtData.Rows(i)("PRRoad")) = True, "", dtData.Rows(i)("PRRoad")).ToString
            Me.txtPRArea.Text = IIf(IsDBNull(dtData.Rows(i)("PRArea")) = True, "", dtData.Rows(i)("PRArea")).ToString
            Me.txtPRTown.Text = IIf(IsDBNull(dtData.Rows(i)("PRCity")) = True, "", dtData.Rows(i)("PRCity")).ToString
            Me.txtPRPIN.Text = IIf(IsDBNull(dtData.Rows(i)("PRPin")) = True, "", dtData.Rows(i)("PRPin")).ToString
            Me.cboPRState.Text = IIf(IsDBNull(dtData.Rows(i)("PRState")) = True, "", dtData.Rows(i)("PRState")).ToString
            Me.txtPRSTD.Text = IIf(IsDBNull(dtData.Rows(i)("PRSTD")) = True, "", dtData.Rows(i)("PRSTD")).ToString
            Me.txtPRPhone.Text = IIf(IsDBNull(dtData.Rows(i)("PRPhone")) = True, "", dtData.Rows(i)("PRPhone")).ToString
            Me.txtPRAltSTD.Text = IIf(IsDBNull(dtData.Rows(i)("PRALTSTD")) = True, "", dtData.Rows(i)("PRALTSTD")).ToString
            Me.txtPRAltPhone.Text = IIf(IsDBNull(dtData.Rows(i)("PRAltPhone")) = True, "", dtData.Rows(i)("PRAltPhone")).ToString
            Me.txtPREmail.Text = IIf(IsDBNull(dtData.Rows(i)("PREmailID")) = True, "", dtData.Rows(i)("PREmailID")).ToString
            Me.txtPRAltEmail.Text = IIf(IsDBNull(dtData.Rows(i)("PRAltEmail")) = True, "", dtData.Rows(i)("PRAltEmail")).ToString
            Me.txtPAOCode.Text = IIf(IsDBNull(dtData.Rows(i)("PAOCode")) = True, "", dtData.Rows(i)("PAOCode")).ToString
            Me.txtDDOCode.Text = IIf(IsDBNull(dtData.Rows(i)("DDOCode")) = True, "", dtData.Rows(i)("DDOCode")).ToString
            Me.txtPAORegNo.Text = IIf(IsDBNull(dtData.Rows(i)("PAORegistrationNumber")) = True, "", dtData.Rows(i)("PAORegistrationNumber")).ToString
            Me.txtDDORegNo.Text = IIf(IsDBNull(dtData.Rows(i)("DDORegistrationNumber")) = True, "", dtData.Rows(i)("DDORegistrationNumber")).ToString
            Me.txtAIN.Text = IIf(IsDBNull(dtData.Rows(i)("AccountOfficerIDNo")) = True, "", dtData.Rows(i)("AccountOfficerIDNo")).ToString
            Me.cboMinistry.Text = IIf(IsDBNull(dtData.Rows(i)("MinistryType")) = True, "", dtData.Rows(i)("MinistryType")).ToString
            Me.txtMinistryOther.Text = IIf(IsDBNull(dtData.Rows(i)("MinistryOtherName")) = True, "", dtData.Rows(i)("MinistryOtherName")).ToString
            Me.cboMinistryState.Text = IIf(IsDBNull(dtData.Rows(i)("StateName")) = True, "", dtData.Rows(i)("StateName")).ToString
            ' The confirmation appears only when a row was found; with no row the form is left
            ' unchanged and nothing is shown.
            TaxPro_TDS.ShowMessage("Data fill secessfully from Assessee Index.")
        End If

    End Sub

    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentWebbrowserToolStripMenuItem.Click
        ' The e-payment menu item just calls WebPayment.
        WebPayment()
    End Sub

End Class
