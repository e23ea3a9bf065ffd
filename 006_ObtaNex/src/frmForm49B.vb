' Fills in a blank applicant name on the current assessee's Form 49B rows and saves the changed
' table back using the query that loaded it.
Partial Public Class frmForm49B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows whose ApplicantName is null or blank after trimming change; for example, with
    ''' GovtOffice empty and LAOffice " Pune ", the name becomes "Pune", and VerificationName is
    ''' copied even when it too is blank.
    ''' </summary>
    Private Sub UpdateApplicantName()
        On Error GoTo err_Renamed
        Dim dt As New DataTable
        Dim I As Integer
        Dim dr As DataRow

        Dim str As String
        ' Val turns non-numeric label text into 0, so the query then selects AssesseeNo=0 instead
        ' of failing.
        str = "Select * From TDS_Form49B where AssesseeNo=" & Val(lblAssesseeNo.Text.Trim) & " "
        dt = Connect.GetTable(str)
        For I = 0 To dt.Rows.Count - 1
            dr = dt.Rows(I)
            If IIf(IsDBNull(dr("ApplicantName")), "", dr("ApplicantName")).ToString.Trim = "" Then
                If IIf(IsDBNull(dr("GovtOffice")), "", dr("GovtOffice")).ToString.Trim <> "" Then
                    dr("ApplicantName") = IIf(IsDBNull(dr("GovtOffice")), "", dr("GovtOffice")).ToString.Trim
                ElseIf IIf(IsDBNull(dr("LAOffice")), "", dr("LAOffice")).ToString.Trim <> "" Then
                    dr("ApplicantName") = IIf(IsDBNull(dr("LAOffice")), "", dr("LAOffice")).ToString.Trim
                ElseIf IIf(IsDBNull(dr("CoName")), "", dr("CoName")).ToString.Trim <> "" Then
                    dr("ApplicantName") = IIf(IsDBNull(dr("CoName")), "", dr("CoName")).ToString.Trim
                ElseIf IIf(IsDBNull(dr("FirmName")), "", dr("FirmName")).ToString.Trim <> "" Then
                    dr("ApplicantName") = IIf(IsDBNull(dr("FirmName")), "", dr("FirmName")).ToString.Trim
                Else
                    dr("ApplicantName") = IIf(IsDBNull(dr("VerificationName")), "", dr("VerificationName")).ToString.Trim
                End If
            End If
        Next
        ' Changes stay in the DataTable until this call receives it together with the original
        ' select text.
        Connect.UpdateDataSet(str, dt)
        Exit Sub
err_Renamed:
        ' Errors from the query, the loop or the save all end here and are shown as a message, not
        ' rethrown.
        MsgBox("Error at frmForm49B : UpdateApplicantName " & vbNewLine & Err.Description, MsgBoxStyle.Information)
    End Sub
End Class
