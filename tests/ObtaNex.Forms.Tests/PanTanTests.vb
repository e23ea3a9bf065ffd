' Job 4: the PAN applications (49A, 49AA) and the TAN application (49B) from the Forms menu:
' filled for the selected assessee, saved to their tables and printed through the report stand-in.
Public Class PanTanTests
    <Theory>
    <InlineData("PANFormToolStripMenuItem_Click", "frmForm49A", "txtAbbreviation", "TDS_Form49A", "CardName")>
    <InlineData("PANForm49AAToolStripMenuItem_Click", "frmForm49AA", "txtAbbreviation", "TDS_Form49AA", "CardName")>
    <InlineData("TANFormToolStripMenuItem_Click", "frmForm49B", "txtNameOfApplicant", "TDS_Form49B", "ApplicantName")>
    Public Sub Application_IsSavedAndPrinted(menu As String, form As String, nameBox As String, table As String, column As String)
        Dim no = TheAssessee()
        Dim f = OpenByMenu(menu, form)
        Dim name = "APPLICANT " & (DateTime.Now.Ticks Mod 100000).ToString()
        Ui.Run(Sub()
                   Click(f, "btnNew_Click")
                   SetText(f, nameBox, name)
                   Click(f, "btnSave_Click")
               End Sub)
        Assert.Equal(no, CStr(Sql("Select AssesseeNo from " & table & " where " & column & "='" & name & "'")))
        ' 49A prints the old (NSDL) layout through the report; the new one fills NSDL's PDF.
        If form = "frmForm49A" Then Ui.Run(Sub() Field(Of CheckBox)(f, "chkOldForm").Checked = True)
        Ui.Run(Sub() Click(f, "btnPrint_Click"))
        Assert.NotNull(OpenForm("frmPrint"))
        Assert.DoesNotContain(Ui.Messages, Function(m) m.StartsWith("Error"))
        CloseForm("frmPrint")
        CloseForm(form)
    End Sub
End Class
