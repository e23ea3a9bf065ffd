' A Form 138 (24Q) or Form 143 (27EQ) quarter entered as the user does: the return opened from
' the client list's Q1 label, a row typed into its entry grid and saved (F5); and Form 138's Q4
' salary annexure opened from its button, with an employee's year typed in.
Public Module SalaryReturns
    ''' <summary>Opens Form 138 for Q1 and saves one salary row of EMPLOYEE ONE, its tax deducted and deposited (with cess).</summary>
    Public Function Form138(pan As String, deductionDate As String, amount As Integer, tax As Integer) As Form
        Return Ui.Run(Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q1"))
                          Dim f = Deductor.Child("frm138_SalaryTDSComputation")
                          Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                          sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                          sheet.Cells(2, 5).Value = pan
                          sheet.Cells(0, 1).Value = deductionDate
                          sheet.Cells(1, 1).Value = deductionDate
                          sheet.Cells(5, 1).Value = amount
                          sheet.Cells(1, 3).Value = tax
                          ' The form splits the total typed into tax and cess as the entry changes.
                          f.GetType().GetMethod("sprEntry_EditChange", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New FarPoint.Win.Spread.EditorNotifyEventArgs(1, 3)})
                          sheet.Cells(6, 3).Value = "Yes"
                          Ctl(Of Button)(f, "btnF5").PerformClick()
                          Return f
                      End Function)
    End Function

    ''' <summary>Opens Form 138 for Q4 and its salary annexure, and types the employee's whole year (G-Other); the caller saves it (F5).</summary>
    Public Function Annexure(name As String, pan As String, salary As Integer) As Form
        Return Ui.Run(Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl24Q4"))
                          Ctl(Of Button)(Deductor.Child("frm138_SalaryTDSComputation"), "btnSalaryAnnexure").PerformClick()
                          Dim f = Deductor.Child("frmAnnualSalaryComputationFY1819New")
                          Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                          sheet.Cells(0, 1).Value = name
                          sheet.Cells(1, 1).Value = "G-Other"
                          sheet.Cells(2, 1).Value = pan
                          sheet.Cells(4, 1).Value = "01/04/2026"
                          sheet.Cells(5, 1).Value = "31/03/2027"
                          sheet.Cells(6, 1).Value = salary
                          Return f
                      End Function)
    End Function

    ''' <summary>Opens Form 143 for Q1 and saves one 1068 row of BUYER ONE, the tax collected 2% of the amount.</summary>
    Public Function Form143(amount As Integer) As Form
        Return Ui.Run(Function()
                          Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27EQ1"))
                          Dim f = Deductor.Child("frm143_NonSalaryTCS")
                          Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                          sheet.Cells(2, 1).Value = "BUYER ONE"
                          sheet.Cells(4, 5).Value = "AAAPB1234B"
                          sheet.Cells(0, 1).Value = "10/06/2026"
                          sheet.Cells(1, 1).Value = "10/06/2026"
                          sheet.Cells(3, 1).Value = "1068"
                          sheet.Cells(5, 7).Value = "1068"
                          sheet.Cells(4, 1).Value = "Y"
                          sheet.Cells(5, 1).Value = amount
                          sheet.Cells(3, 3).Value = amount \ 50
                          sheet.Cells(0, 5).Value = amount \ 50
                          Ctl(Of Button)(f, "btnF5").PerformClick()
                          Return f
                      End Function)
    End Function
End Module
