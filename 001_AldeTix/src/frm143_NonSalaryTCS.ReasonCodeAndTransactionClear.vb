' Maps single-letter reason codes to their full descriptive text and resets the entry grid so a
' new transaction can be keyed in. GetReasonCode is a lookup that returns its input unchanged when
' the code is not recognised. ClearTransaction first calls PopulateNatureOfPaymentist. It then
' blanks the value cells in grid columns 1, 3, 5, 7 and 9, keeping existing dates in the first two
' rows and defaulting the branch cell from the branch combo box.
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matching is exact and case-sensitive, so "a" or " A" falls through to Case Else. For
    ''' example, "K" yields the section 394(4) sentence, while "D" comes back as "D".
    ''' </summary>
    Private Function GetReasonCode(ByVal strReason As String) As String
        Select Case strReason
            Case "A"
                strReason = "A-if lower collection is " & _
                              "on account of a cert-" & _
                              "ificate under section " & _
                              "395(3)."

            Case "B"
                strReason = "B-if non-collection is " & _
                            "on account of furnishing " & _
                            "of declaration under " & _
                            "section 394(2)."

            Case "C"
                strReason = "C-if collection is at " & _
                            "higher rate under section " & _
                            "397(2) on account of " & _
                            "non-furnishing of PAN."


            Case "F"
                strReason = "F-if no collection is on " & _
                            "account of section " & _
                            "394(5) or section 402(6) " & _
                            "[Table: Sl. No. 4 & 5, " & _
                            "Column D]."
            Case "K"
                strReason = "K-if no collection as per the provisions of section 394(4)."
            Case "Y"
                strReason = "Y-if no collection is on account of receipt below threshold limit as spec-ified in section 394(1) [Table: Sl. No. 7]."
            Case "Z"
                strReason = "Z-if no collection or lower collection is in view of not-ification issued under section 400(1) of the Income-tax Act, 2025."
            ' Any unmatched code, including an empty string, is returned as given so callers still
            ' have text to show.
            Case Else
                strReason = strReason
        End Select

        GetReasonCode = strReason
    End Function
    Private Sub ClearTransaction()
        ' An error in any step jumps to Err_Report, which shows a message and exits, so the cells
        ' after the failing step are left as they were.
        On Error GoTo Err_Report

        ' This call runs before any cell is touched, so an error raised here skips the whole
        ' reset.
        Call PopulateNatureOfPaymentist(False)

        ' Only blank date cells are filled with today's date in dd/MM/yyyy form, so dates already
        ' entered carry over to the next transaction.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString("dd/MM/yyyy")

        sprEntry_Sheet1.Cells(2, 1).Text = ""

        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(4, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = ""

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
        ' Row 5 of this column is skipped here because the branch logic below sets it.
        sprEntry_Sheet1.Cells(6, 5).Text = ""

        ' "All" names no single branch, so the cell is left blank; any specific branch is copied
        ' in as the default.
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

        ' Row 6 is cleared only in columns 1, 5 and 7, so row 6 of columns 3 and 9 keeps its text.
        sprEntry_Sheet1.Cells(6, 7).Text = ""

Err_Handling:
        Exit Sub

Err_Report:
        ' The message names the form and routine, and the error is not raised again to the caller.
        MsgBox("Error at frm143_NonSalaryTCS : ClearTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handling
    End Sub

End Class
