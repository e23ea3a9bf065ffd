' A challan typed into a return form's challan grid and saved (F4), as the user does before
' entering the rows it pays for.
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
End Module
