' Keeps the gross income and total deduction boxes in step with the amount boxes, and has each
' amount box select its text on focus. Each TextChanged handler re-adds every related box from
' scratch with Val, so a total reflects the current text of all boxes, not just the one edited.
' Selecting all on Enter lets a typed value replace the old one.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TaskbarClock
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports FarPoint.Win.Spread
Imports iTextSharp.text.pdf
Imports ObtaNex.ExcelFunctions
Imports WebDriver

Partial Public Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the box gains focus, by keyboard or by mouse.
    ''' </summary>
    Private Sub txtSalIncome_Enter(sender As Object, e As EventArgs) Handles txtSalIncome.Enter
        txtSalIncome.SelectAll()
    End Sub

    Private Sub txtSalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtSalIncome.TextChanged
        ' Val reads only a leading number, so an empty or non-numeric box counts as 0 and "1,200"
        ' counts as 1; for example "50000", "" and "2500" give 52500, written back as text.
        txtGrossTotalIncome.Text = Val(txtSalIncome.Text) + Val(txtHPIncome.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub txtHPIncome_Enter(sender As Object, e As EventArgs) Handles txtHPIncome.Enter
        txtHPIncome.SelectAll()
    End Sub

    Private Sub txtOtherIncome_Enter(sender As Object, e As EventArgs) Handles txtOtherIncome.Enter
        txtOtherIncome.SelectAll()
    End Sub


    Private Sub txtOtherIncome_TextChanged(sender As Object, e As EventArgs) Handles txtOtherIncome.TextChanged
        ' Same sum as the salary handler, so editing any of the three boxes yields the same total.
        txtGrossTotalIncome.Text = Val(txtSalIncome.Text) + Val(txtHPIncome.Text) + Val(txtOtherIncome.Text)
    End Sub

    Private Sub txtHPIncome_TextChanged(sender As Object, e As EventArgs) Handles txtHPIncome.TextChanged
        txtGrossTotalIncome.Text = Val(txtSalIncome.Text) + Val(txtHPIncome.Text) + Val(txtOtherIncome.Text)
    End Sub


    Private Sub txt80C_Enter(sender As Object, e As EventArgs) Handles txt80C.Enter
        txt80C.SelectAll()
    End Sub
    Private Sub txt80C_TextChanged(sender As Object, e As EventArgs) Handles txt80C.TextChanged
        ' Sums nineteen deduction boxes the same way; the 80CCC handler repeats this exact
        ' expression, so both copies must list the same boxes to agree.
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80CCC_Enter(sender As Object, e As EventArgs) Handles txt80CCC.Enter
        txt80CCC.SelectAll()
    End Sub

    Private Sub txt80CCC_TextChanged(sender As Object, e As EventArgs) Handles txt80CCC.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub
    Private Sub txt80CCD1_Enter(sender As Object, e As EventArgs) Handles txt80CCD1.Enter
        txt80CCD1.SelectAll()
    End Sub


End Class
