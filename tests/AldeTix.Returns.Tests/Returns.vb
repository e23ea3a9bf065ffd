' A Form 140 (26Q) or Form 144 (27Q) quarter entered as the user does: the return opened from the
' client list's quarter label, deductee rows typed into its entry grid and saved (F5), and a challan
' prepared for them from the transaction list's menu.
Public Module Returns
    Public Const Form140Table As String = "TDSForm140_NonSalaryTDSTransaction_2026_2027"

    ''' <summary>Removes what earlier runs saved for the deductor's Form 140 year and its challans.</summary>
    Public Sub Clear(no As Long)
        Sql("Delete From " & Form140Table & " Where AssesseeNo=" & no)
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
    End Sub

    ''' <summary>Opens Form 140 for Q1 and saves one 94C row of SUPPLIER ONE per amount, its tax 2% of it.</summary>
    Public Function Form140(ParamArray amounts As Integer()) As Form
        Return Ui.Run(Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl26Q1"))
                          Dim f = Deductor.Child("frm140_NonSalaryTDS")
                          Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                          For Each amount In amounts
                              sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                              sheet.Cells(4, 5).Value = "AAAPS1234S"
                              sheet.Cells(1, 1).Value = "15/05/2026"
                              sheet.Cells(0, 1).Value = "15/05/2026"
                              sheet.Cells(3, 1).Value = "Contractor-94C"
                              sheet.Cells(4, 1).Value = amount
                              sheet.Cells(3, 3).Value = amount \ 50
                              sheet.Cells(0, 5).Value = amount \ 50
                              sheet.Cells(6, 3).Value = "Y"
                              Ctl(Of Button)(f, "btnF5").PerformClick()
                          Next
                          Return f
                      End Function)
    End Function

    ''' <summary>Opens Form 144 from the client list's label (e.g. lbl27Q1) and saves one 195 row of OVERSEAS LICENSOR, paid on the date, with its tax.</summary>
    Public Function Form144(label As String, paidOn As String, paid As Integer, tax As Integer) As Form
        Return Ui.Run(Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), label))
                          Dim f = Deductor.Child("frm144_NonSalaryNonResidence")
                          Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                          sheet.Cells(2, 1).Value = "OVERSEAS LICENSOR"
                          sheet.Cells(3, 5).Value = "AAACL5678L"
                          sheet.Cells(3, 1).Value = "195-Other sums payable to a non-resident"
                          sheet.Cells(0, 1).Value = paidOn
                          sheet.Cells(1, 1).Value = paidOn
                          sheet.Cells(5, 1).Value = paid
                          sheet.Cells(3, 3).Value = tax
                          sheet.Cells(6, 3).Value = tax
                          Ctl(Of Button)(f, "btnF5").PerformClick()
                          Return f
                      End Function)
    End Function

    ''' <summary>Prepares one challan for the rows not yet paid (or, with the menu item given, for the selected ones); the date it asks for is left at today's.</summary>
    Public Sub PrepareChallan(f As Form, Optional menu As String = "PrepareChallanForAllRecordToolStripMenuItem")
        Dim inner = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form)
                               ' The input box is the one form the program shows without a name; its OK
                               ' keeps the date it shows.
                               If d.Name = "" Then d.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick() : Return True
                               Return inner(d)
                           End Function
        Try
            Ui.Run(Sub() Field(Of ToolStripMenuItem)(f, menu).PerformClick())
        Finally
            Ui.DialogHandler = inner
        End Try
    End Sub
End Module
