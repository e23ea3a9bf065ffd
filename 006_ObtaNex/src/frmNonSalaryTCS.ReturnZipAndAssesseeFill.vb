' Packs the generated return file into a zip archive, but only when the matching Form 27A PDF
' already exists, and then hands off to the F10 button handler. The view-return handler runs that
' packing step and opens the online upload form with the form name, quarter and year filled in. A
' separate routine copies responsible-person and office details for the current assessee from the
' TDS_TDSAuthority table into the form's fields. The remaining handlers pass their events on to
' other routines of the form.
Imports System.ServiceModel.Security
Imports CrystalDecisions.CrystalReports.Engine
Imports System
Imports System.Runtime.Serialization.Json
Imports System.Security.Cryptography
Imports System.IO
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Drawing.Printing

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub GenerateZIPFile()
        On Error GoTo L1
        Dim ZipFilePath, str27A As String
        Dim i As Integer
        Dim source_stream As FileStream = Nothing
        Dim destination_stream As FileStream = Nothing
        Dim str As ZipOutputStream = Nothing

        ' The year part joins the first four and last two characters of lblFY, so a label
        ' "AAAA-BB" yields "AAAABB".
        str27A = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27EQ_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"
        ' Dir returns an empty string when no such file exists under str27APath; validation then
        ' runs, the zip timer stops, and no archive is written.
        If Dir(str27APath & str27A, FileAttribute.Directory) = "" Then
            FVUErrorValidation()
            timFVUZip.Enabled = False
            Exit Sub
        End If
        Dim f As System.IO.FileInfo
        f = New System.IO.FileInfo(strOutFilePath)

        ' A VB array bound is the upper index, so the buffer holds the file length plus one byte.
        Dim source(CInt(f.Length)) As Byte


        ' Uppercasing the whole path first lets ".FVU" match whatever case the file extension had.
        ZipFilePath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")

        ' An existing zip is removed so the archive is rebuilt from the current return file.
        If System.IO.File.Exists(ZipFilePath) = True Then
            System.IO.File.Delete(ZipFilePath)
        End If
        source_stream = New FileStream(strOutFilePath, FileMode.Open, FileAccess.Read)
        destination_stream = New FileStream(ZipFilePath, FileMode.Create, FileAccess.Write)
        str = New ZipOutputStream(destination_stream)
        ' The entry is named with the bare file name, so the archive holds no directory path.
        Dim entry As New ZipEntry(Path.GetFileName(strOutFilePath))
        str.PutNextEntry(entry)
        ' Read reports how many bytes it actually filled, and only that count is written, so the
        ' extra trailing buffer byte is not stored.
        i = source_stream.Read(source, 0, source.Length)
        str.Write(source, 0, i)

        str.Close()
        destination_stream.Close()
        source_stream.Close()
        ' The timer is stopped before calling the F10 handler with no sender or event arguments.
        timFVUZip.Enabled = False
        btnF10_Click(Nothing, Nothing)
' Cleanup runs on both the success and the error path; Resume Next ignores failures from closing
' streams that are already closed.
L0:
        On Error Resume Next
        If str IsNot Nothing Then str.Close()
        If destination_stream IsNot Nothing Then destination_stream.Close()
        If source_stream IsNot Nothing Then source_stream.Close()
        Exit Sub
L1:
        MsgBox("frmNonSalaryTCS- GenerateZIPFile :" & vbCrLf & Err.Description)
        ' Resume L0 clears the error and jumps to the cleanup, so the open streams are still
        ' released after the message.
        Resume L0
    End Sub

    Private Sub picViewReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27EQ"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        ' Removing "-20" turns a year label such as "XXXX-20YY" into "XXXX-YY" for the upload
        ' form's year list.
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub


    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Toggling whether hidden deductees are listed reloads the deductee master list.
        LoadDeducteeMaster()
    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub

    Private Sub FillFromAssesseeIndex()
        ' Purpose: Fill TCollectorMaster data
        Dim strSQL As String = ""
        Dim dtTCollectorMaster As DataTable
        Dim i As Integer = 0

        ' Val gives 0 for non-numeric label text, so the query then looks for AssesseeNo 0.
        strSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text))
        dtTCollectorMaster = Connect.GetTable(strSQL)
        i = 0
        With dtTCollectorMaster

            ' Only the first matching row is used; with no rows every field is left as it was and
            ' no message appears.
            If .Rows().Count > 0 Then


                ' IIf evaluates both branches, and a DBNull column becomes an empty string before
                ' ToString.
                txtPRName.Text = IIf(IsDBNull(.Rows(i).Item("PRName")), "", .Rows(i).Item("PRName")).ToString
                txtPRPAN.Text = IIf(IsDBNull(.Rows(i).Item("PRPAN")), "", .Rows(i).Item("PRPAN")).ToString
                txtPRDesignation.Text = IIf(IsDBNull(.Rows(i).Item("PRDesignation")), "", .Rows(i).Item("PRDesignation")).ToString
                txtPRMobileNo.Text = IIf(IsDBNull(.Rows(i).Item("PRMobileNo")), "", .Rows(i).Item("PRMobileNo")).ToString
                txtPRFlat.Text = IIf(IsDBNull(.Rows(i).Item("PRFlat")), "", .Rows(i).Item("PRFlat")).ToString
                txtPRPremise.Text = IIf(IsDBNull(.Rows(i).Item("PRPremises")), "", .Rows(i).Item("PRPremises")).ToString
                txtPRRoad.Text = IIf(IsDBNull(.Rows(i).Item("PRRoad")), "", .Rows(i).Item("PRRoad")).ToString
                txtPRArea.Text = IIf(IsDBNull(.Rows(i).Item("PRArea")), "", .Rows(i).Item("PRArea")).ToString
                txtPRTown.Text = IIf(IsDBNull(.Rows(i).Item("PRCity")), "", .Rows(i).Item("PRCity")).ToString
                txtPRPIN.Text = IIf(IsDBNull(.Rows(i).Item("PRPin")), "", .Rows(i).Item("PRPin")).ToString
                cboPRState.Text = IIf(IsDBNull(.Rows(i).Item("PRState")), "", .Rows(i).Item("PRState")).ToString
                txtPRSTD.Text = IIf(IsDBNull(.Rows(i).Item("PRSTD")), "", .Rows(i).Item("PRSTD")).ToString
                txtPRPhone.Text = IIf(IsDBNull(.Rows(i).Item("PRPhone")), "", .Rows(i).Item("PRPhone")).ToString
                txtPRAltSTD.Text = IIf(IsDBNull(.Rows(i).Item("PRALTSTD")), "", .Rows(i).Item("PRALTSTD")).ToString
                txtPRAltPhone.Text = IIf(IsDBNull(.Rows(i).Item("PRAltPhone")), "", .Rows(i).Item("PRAltPhone")).ToString
                txtPREmail.Text = IIf(IsDBNull(.Rows(i).Item("PREmailID")), "", .Rows(i).Item("PREmailID")).ToString
                txtPRAltEmail.Text = IIf(IsDBNull(.Rows(i).Item("PRAltEmail")), "", .Rows(i).Item("PRAltEmail")).ToString

                ' The pay office, drawing office, account officer and ministry fields come from
                ' the same row.
                txtPAOCode.Text = IIf(IsDBNull(.Rows(i).Item("PAOCode")), "", .Rows(i).Item("PAOCode")).ToString
                txtDDOCode.Text = IIf(IsDBNull(.Rows(i).Item("DDOCode")), "", .Rows(i).Item("DDOCode")).ToString
                txtPAORegNo.Text = IIf(IsDBNull(.Rows(i).Item("PAORegistrationNumber")), "", .Rows(i).Item("PAORegistrationNumber")).ToString
                txtDDORegNo.Text = IIf(IsDBNull(.Rows(i).Item("DDORegistrationNumber")), "", .Rows(i).Item("DDORegistrationNumber")).ToString
                txtAIN.Text = IIf(IsDBNull(.Rows(i).Item("AccountOfficerIDNo")), "", .Rows(i).Item("AccountOfficerIDNo")).ToString
                cboMinistry.Text = IIf(IsDBNull(.Rows(i).Item("MinistryType")), "", .Rows(i).Item("MinistryType")).ToString
                txtMinistryOther.Text = IIf(IsDBNull(.Rows(i).Item("MinistryOtherName")), "", .Rows(i).Item("MinistryOtherName")).ToString
                cboMinistryState.Text = IIf(IsDBNull(.Rows(i).Item("StateName")), "", .Rows(i).Item("StateName")).ToString

                TaxPro_TDS.ShowMessage("Data fill secessfully from Assessee Index.")
            End If
        End With
    End Sub

    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPaymentWebbrowserToolStripMenuItem.Click
        ' The e-payment menu item hands off to WebPayment.
        WebPayment()
    End Sub

End Class
