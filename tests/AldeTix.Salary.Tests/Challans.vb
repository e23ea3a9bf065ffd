' A challan typed into a return form's challan grid and saved (F4), as the user does before
' entering the rows it pays for; and the consumed and balance challan report that reads them.
Public Module Challans
    ''' <summary>Types one challan into the form's first challan row and saves it; returns the ID the grid shows after the reload.</summary>
    Public Function Enter(form As Form, section As String, amount As Double, deposited As String) As String
        Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(form, "sprChallan_Sheet1")
        sheet.Cells(0, 3).Value = section
        sheet.Cells(0, 4).Value = amount
        sheet.Cells(0, 10).Value = amount
        sheet.Cells(0, 12).Value = "0510308"
        sheet.Cells(0, 13).Value = "12345"
        sheet.Cells(0, 14).Value = deposited
        Ctl(Of Button)(form, "btnF4").PerformClick()
        Return sheet.Cells(0, 1).Text
    End Function

    ' The consumed and balance challan report (main menu) for 2026-2027, Original, the quarter and
    ' form given.
    Public Function Report(quarter As String, form As String) As FarPoint.Win.Spread.SheetView
        Field(Of ToolStripMenuItem)(DefaultForm("MDIParent1"), "ChallanReportToolStripMenuItem").PerformClick()
        Dim r = DefaultForm("frmChallanReport")
        Ctl(Of ComboBox)(r, "cboTY").Text = "2026-2027"
        Ctl(Of ComboBox)(r, "cboReturnType").Text = "Original"
        Ctl(Of ComboBox)(r, "cboQuater").Text = quarter
        Ctl(Of ComboBox)(r, "cboForm").Text = form
        Ctl(Of Button)(r, "btnViewData").PerformClick()
        Return Field(Of FarPoint.Win.Spread.SheetView)(r, "sprChallan_Sheet1")
    End Function
End Module
