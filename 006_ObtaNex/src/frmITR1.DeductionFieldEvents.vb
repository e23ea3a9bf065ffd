' Keeps the deduction, taxable-income and rebate boxes of the form in step as the user types. Each
' deduction box's TextChanged handler recomputes the sum of nineteen deduction boxes into
' txtTotalDeduction. That write raises txtTotalDeduction.TextChanged, which derives
' txtTaxableIncome from txtGrossTotalIncome, so one keystroke ripples through two levels. A
' separate pair of handlers derives txtTaxAfterRebate from the tax payable and rebate boxes. The
' Enter handlers select a box's whole content on focus, so typing replaces the old figure instead
' of adding to it, and no state is kept besides the box texts themselves.
Partial Class frmITR1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every deduction handler in this file repeats the same nineteen-term sum, so the total does
    ''' not depend on which box changed. A box added to the sum must be added to every copy, or the
    ''' total will differ depending on which field was edited last.
    ''' </summary>
    Private Sub txt80CCD1_TextChanged(sender As Object, e As EventArgs) Handles txt80CCD1.TextChanged
        ' Val reads only the leading number of each text and yields 0 for empty or non-numeric
        ' text, so a blank box counts as zero and "1,000" counts as 1 because the comma stops
        ' parsing. The Double sum is converted to text implicitly, and assigning it fires
        ' txtTotalDeduction_TextChanged, which refreshes the taxable income.
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    ''' <summary>
    ''' Selecting all on focus lets the first keystroke overwrite a box the user has tabbed into;
    ''' the same pattern recurs for every box below.
    ''' </summary>
    Private Sub txt80CCD2_Enter(sender As Object, e As EventArgs) Handles txt80CCD2.Enter
        txt80CCD2.SelectAll()
    End Sub
    ''' <summary>
    ''' Example: with 80C at 150000, 80D at 25000 and the rest empty, the total becomes 175000
    ''' whichever box triggered the recalculation.
    ''' </summary>
    Private Sub txt80CCD2_TextChanged(sender As Object, e As EventArgs) Handles txt80CCD2.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80CCG_Enter(sender As Object, e As EventArgs) Handles txt80CCG.Enter
        txt80CCG.SelectAll()
    End Sub
    Private Sub txt80CCG_TextChanged(sender As Object, e As EventArgs) Handles txt80CCG.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80D_Enter(sender As Object, e As EventArgs) Handles txt80D.Enter
        txt80D.SelectAll()
    End Sub
    Private Sub txt80D_TextChanged(sender As Object, e As EventArgs) Handles txt80D.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80DD_Enter(sender As Object, e As EventArgs) Handles txt80DD.Enter
        txt80DD.SelectAll()
    End Sub
    Private Sub txt80DD_TextChanged(sender As Object, e As EventArgs) Handles txt80DD.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80DDB_Enter(sender As Object, e As EventArgs) Handles txt80DDB.Enter
        txt80DDB.SelectAll()
    End Sub
    Private Sub txt80DDB_TextChanged(sender As Object, e As EventArgs) Handles txt80DDB.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80E_Enter(sender As Object, e As EventArgs) Handles txt80E.Enter
        txt80E.SelectAll()
    End Sub
    Private Sub txt80E_TextChanged(sender As Object, e As EventArgs) Handles txt80E.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80EE_Enter(sender As Object, e As EventArgs) Handles txt80EE.Enter
        txt80EE.SelectAll()
    End Sub
    Private Sub txt80EE_TextChanged(sender As Object, e As EventArgs) Handles txt80EE.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80G_Enter(sender As Object, e As EventArgs) Handles txt80G.Enter
        txt80G.SelectAll()
    End Sub
    Private Sub txt80G_TextChanged(sender As Object, e As EventArgs) Handles txt80G.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80GG_Enter(sender As Object, e As EventArgs) Handles txt80GG.Enter
        txt80GG.SelectAll()
    End Sub
    Private Sub txt80GG_TextChanged(sender As Object, e As EventArgs) Handles txt80GG.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80GGA_Enter(sender As Object, e As EventArgs) Handles txt80GGA.Enter
        txt80GGA.SelectAll()
    End Sub
    Private Sub txt80GGA_TextChanged(sender As Object, e As EventArgs) Handles txt80GGA.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80GGC_Enter(sender As Object, e As EventArgs) Handles txt80GGC.Enter
        txt80GGC.SelectAll()
    End Sub
    Private Sub txt80GGC_TextChanged(sender As Object, e As EventArgs) Handles txt80GGC.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80RRB_Enter(sender As Object, e As EventArgs) Handles txt80RRB.Enter
        txt80RRB.SelectAll()
    End Sub
    Private Sub txt80RRB_TextChanged(sender As Object, e As EventArgs) Handles txt80RRB.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80QQB_Enter(sender As Object, e As EventArgs) Handles txt80QQB.Enter
        txt80QQB.SelectAll()
    End Sub
    Private Sub txt80QQB_TextChanged(sender As Object, e As EventArgs) Handles txt80QQB.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80TTA_Enter(sender As Object, e As EventArgs) Handles txt80TTA.Enter
        txt80TTA.SelectAll()
    End Sub
    Private Sub txt80TTA_TextChanged(sender As Object, e As EventArgs) Handles txt80TTA.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txt80U_Enter(sender As Object, e As EventArgs) Handles txt80U.Enter
        txt80U.SelectAll()
    End Sub
    ''' <summary>
    ''' Like the others, this handler ignores which field fired and rebuilds the whole total, so
    ''' editing several boxes in turn leaves the total correct after each edit.
    ''' </summary>
    Private Sub txt80U_TextChanged(sender As Object, e As EventArgs) Handles txt80U.TextChanged
        txtTotalDeduction.Text = Val(txt80C.Text) + Val(txt80CCC.Text) + Val(txt80CCD1.Text) + Val(txt80CCD2.Text) + Val(txt80CCG.Text) + Val(txt80D.Text) + Val(txt80DD.Text) + Val(txt80DDB.Text) + Val(txt80E.Text) + Val(txt80EE.Text) + Val(txt80G.Text) + Val(txt80GG.Text) + Val(txt80GGA.Text) + Val(txt80GGC.Text) + Val(txt80RRB.Text) + Val(txt80QQB.Text) + Val(txt80TTA.Text) + Val(txt80U.Text) + Val(txt80CCD1B.Text)
    End Sub

    Private Sub txtGrossTotalIncome_Enter(sender As Object, e As EventArgs) Handles txtGrossTotalIncome.Enter
        txtGrossTotalIncome.SelectAll()
    End Sub
    ''' <summary>
    ''' Recomputes taxable income when the gross figure changes. txtTotalDeduction_TextChanged holds
    ''' identical logic, so a change to either input gives the same result.
    ''' </summary>
    Private Sub txtGrossTotalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtGrossTotalIncome.TextChanged
        ' A negative gross income is copied through unchanged, without subtracting deductions. For
        ' example, gross -20000 with deductions of 50000 gives taxable -20000.
        If Val(txtGrossTotalIncome.Text) < 0 Then
            txtTaxableIncome.Text = Val(txtGrossTotalIncome.Text)
        Else
            ' Otherwise the difference is floored at zero: gross 500000 less deductions of 175000
            ' gives 325000, while deductions of 600000 give 0. IIf evaluates both arms before
            ' choosing, which does no harm here because both are plain arithmetic.
            txtTaxableIncome.Text = IIf(Val(txtGrossTotalIncome.Text) - Val(txtTotalDeduction.Text) < 0, 0, Val(txtGrossTotalIncome.Text) - Val(txtTotalDeduction.Text))
        End If
    End Sub

    ''' <summary>
    ''' The total stays editable by hand, but any later change to a deduction box overwrites a
    ''' hand-typed total with the recomputed sum.
    ''' </summary>
    Private Sub txtTotalDeduction_Enter(sender As Object, e As EventArgs) Handles txtTotalDeduction.Enter
        txtTotalDeduction.SelectAll()
    End Sub
    ''' <summary>
    ''' Fires both when the user edits the total and when a deduction handler writes it, so taxable
    ''' income follows every keystroke in a deduction box.
    ''' </summary>
    Private Sub txtTotalDeduction_TextChanged(sender As Object, e As EventArgs) Handles txtTotalDeduction.TextChanged
        ' Same negative pass-through and zero floor as the gross income handler; the two must be
        ' changed together to stay consistent.
        If Val(txtGrossTotalIncome.Text) < 0 Then
            txtTaxableIncome.Text = Val(txtGrossTotalIncome.Text)
        Else
            txtTaxableIncome.Text = IIf(Val(txtGrossTotalIncome.Text) - Val(txtTotalDeduction.Text) < 0, 0, Val(txtGrossTotalIncome.Text) - Val(txtTotalDeduction.Text))
        End If
    End Sub

    Private Sub txtTaxPayableOnTotalIncome_Enter(sender As Object, e As EventArgs) Handles txtTaxPayableOnTotalIncome.Enter
        txtTaxPayableOnTotalIncome.SelectAll()
    End Sub
    ''' <summary>
    ''' Tax after rebate is tax payable less the rebate, floored at zero. For example, tax of 12000
    ''' with a rebate of 12500 gives 0, and tax of 30000 with a rebate of 12500 gives 17500.
    ''' txtRebate87A_TextChanged mirrors this, so a change to either box updates the result.
    ''' </summary>
    Private Sub txtTaxPayableOnTotalIncome_TextChanged(sender As Object, e As EventArgs) Handles txtTaxPayableOnTotalIncome.TextChanged
        txtTaxAfterRebate.Text = IIf(Val(txtTaxPayableOnTotalIncome.Text) - Val(txtRebate87A.Text) < 0, 0, Val(txtTaxPayableOnTotalIncome.Text) - Val(txtRebate87A.Text))
    End Sub

    Private Sub txtRebate87A_Enter(sender As Object, e As EventArgs) Handles txtRebate87A.Enter
        txtRebate87A.SelectAll()
    End Sub
    ''' <summary>
    ''' Same zero-floored subtraction as the tax payable handler. Unlike taxable income, a negative
    ''' tax figure is not passed through: tax of -100 with a rebate of 0 gives 0, and only a rebate
    ''' below -100 yields a positive result.
    ''' </summary>
    Private Sub txtRebate87A_TextChanged(sender As Object, e As EventArgs) Handles txtRebate87A.TextChanged
        txtTaxAfterRebate.Text = IIf(Val(txtTaxPayableOnTotalIncome.Text) - Val(txtRebate87A.Text) < 0, 0, Val(txtTaxPayableOnTotalIncome.Text) - Val(txtRebate87A.Text))
    End Sub

    ''' <summary>
    ''' Only focus selection is wired for this box. It is the end of the chain and is written by the
    ''' tax payable and rebate handlers.
    ''' </summary>
    Private Sub txtTaxAfterRebate_Enter(sender As Object, e As EventArgs) Handles txtTaxAfterRebate.Enter
        txtTaxAfterRebate.SelectAll()
    End Sub

End Class
