' Blanks the transaction entry grid for a new entry, keeping any dates already entered and
' prefilling the branch from the branch selector. Any error is shown in a message box, and the
' routine then exits without rethrowing.
Partial Public Class frmNonSalaryTDS
	Inherits System.Windows.Forms.Form

	Private Sub ClearTransaction()
        On Error GoTo Err_Renamed
        PopulateNatureOfPaymentist(False)
		' Rows 0 and 1 of column 1 keep a date the user already entered and get today's date, day
		' first with two-digit day and month, only when blank.
		If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
			sprEntry_Sheet1.Cells(0, 1).Text = System.DateTime.Today.ToString("dd/MM/yyyy")
		End If
		If sprEntry_Sheet1.Cells(1, 1).Text = "" Then
			sprEntry_Sheet1.Cells(1, 1).Text = System.DateTime.Today.ToString("dd/MM/yyyy")
		End If
		sprEntry_Sheet1.Cells(2, 1).Text = ""
		sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(4, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""
        sprEntry_Sheet1.Cells(0, 3).Text = ""
		sprEntry_Sheet1.Cells(1, 3).Text = ""
		sprEntry_Sheet1.Cells(2, 3).Text = ""
		sprEntry_Sheet1.Cells(3, 3).Text = ""
		sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""
        sprEntry_Sheet1.Cells(0, 5).Text = ""
		sprEntry_Sheet1.Cells(1, 5).Text = ""
		sprEntry_Sheet1.Cells(2, 5).Text = ""
		sprEntry_Sheet1.Cells(3, 5).Text = ""
		sprEntry_Sheet1.Cells(4, 5).Text = ""
        ' "All" names no single branch, so the branch cell is left blank; any other selection is
        ' copied in as text.
        If cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(5, 5).Text = ""
        Else
            sprEntry_Sheet1.Cells(5, 5).Text = cboBranch.Text
        End If
        sprEntry_Sheet1.Cells(0, 7).Text = ""
		sprEntry_Sheet1.Cells(1, 7).Text = ""
		sprEntry_Sheet1.Cells(2, 7).Text = ""
		sprEntry_Sheet1.Cells(3, 7).Text = ""
		sprEntry_Sheet1.Cells(4, 7).Text = ""
        sprEntry_Sheet1.Cells(5, 7).Text = ""
        sprEntry_Sheet1.Cells(0, 9).Text = ""
		sprEntry_Sheet1.Cells(1, 9).Text = ""
		sprEntry_Sheet1.Cells(2, 9).Text = ""
		sprEntry_Sheet1.Cells(3, 9).Text = ""
		sprEntry_Sheet1.Cells(4, 9).Text = ""
		sprEntry_Sheet1.Cells(5, 9).Text = ""
		' Column 9 is the only column cleared down to row 6; the others stop at row 5.
		sprEntry_Sheet1.Cells(6, 9).Text = ""
Exit_Renamed: 
		Exit Sub
Err_Renamed: 
        MsgBox("Error at frmNonSalaryTDS : ClearTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
		Resume Exit_Renamed
	End Sub

	''' <summary>
	''' Returns the section text exactly as passed, with no mapping applied.
	''' </summary>
	Private Function MapSection(ByVal strSec As String) As String
		
		MapSection = strSec
		
	End Function
End Class
