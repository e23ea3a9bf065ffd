' Computes an employee's annual salary tax on the sprEntry grid and steers Enter/Tab movement
' through the grid's entry cells. SalaryTaxCalculation reads total income, PAN status and category
' from fixed cells and takes the financial year from lblFY.Text. It writes tax, rebate, payable
' tax, surcharge, cess and a Yes/No flag back into other fixed cells. The remaining handlers close
' the form, delegate clearing and loading, and swap button images on hover.
Imports System.Data.OleDb

Partial Public Class frmAnnualSalaryComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter or Tab in a column moves to the next entry cell down that column, skipping some rows.
    ''' The last entry cell of each column hands over to the next column (1, 3, 5, 7, 9). A row
    ''' without a Case here gets no move from this handler.
    ''' </summary>
    Private Sub sprEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Or e.KeyCode = Windows.Forms.Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 2, 3, 4, 5, 6, 7, 8, 10
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(11, 1)
                        Case 11
                            ' Leaving column 1 lands on row 1 of column 3, not row 0.
                            sprEntry_Sheet1.SetActiveCell(1, 3)
                    End Select

                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 1, 2, 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(5, 3)
                        Case 5, 6, 8, 9
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 7
                            sprEntry_Sheet1.SetActiveCell(10, 3)
                        Case 10, 11
                            ' Rows 10 and 11 both continue at row 3 of column 5.
                            sprEntry_Sheet1.SetActiveCell(3, 5)
                    End Select

                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 1, 2, 4, 5, 7, 8, 10
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                        Case 3
                            sprEntry_Sheet1.SetActiveCell(5, 5)
                        Case 6
                            sprEntry_Sheet1.SetActiveCell(9, 5)
                        Case 9
                            sprEntry_Sheet1.SetActiveCell(11, 5)
                        Case 11
                            ' This compares strings character by character, so it relies on labels
                            ' in the form "yyyy-yyyy". For example, "2015-2016" sorts before
                            ' "2016-2017" because '5' < '6', and goes to row 0 of column 7.
                            If lblFY.Text < "2016-2017" Then
                                sprEntry_Sheet1.SetActiveCell(0, 7)
                            Else
                                sprEntry_Sheet1.SetActiveCell(10, 7)
                            End If
                    End Select

                Case 7
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        ' Only these rows move; any other row in column 7 gets no move from this
                        ' handler.
                        Case 2, 4, 7, 9
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 7)
                    End Select
                Case 9
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 1, 2, 3, 4, 5
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 9)
                        ' Row 6 of column 9 is the last entry cell and opens the save panel at a
                        ' fixed position. The grid is disabled so typing goes to txtSave, which is
                        ' cleared for fresh input.
                        Case 6
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            sprEntry.Enabled = False
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                    End Select

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Order is tax, then rebate, then the PAN-based 20% floor, then surcharge and cess. Each step
    ''' uses the previous step's final tax.
    ''' </summary>
    Private Sub SalaryTaxCalculation()
        ' Any error, including Substring on a label shorter than 4 characters, shows a message and
        ' exits. Cells already written keep their new values.
        On Error GoTo L1
        Dim STaxWC, STaxSC, STaxrebate, STaxFinal, STaxNet As Double
        STaxWC = 0
        STaxSC = 0
        STaxrebate = 0
        STaxFinal = 0
        STaxNet = 0
        Dim rPANStatus As String
        Dim rCat As String
        Dim STotalIncome As Double
        STotalIncome = 0

        ' Val gives 0 for a blank or non-numeric cell, so an empty income computes as zero tax
        ' rather than failing.
        STotalIncome = Val(sprEntry_Sheet1.Cells(8, 3).Value)
        rPANStatus = sprEntry_Sheet1.Cells(2, 1).Text
        ' Only the first character of the category text is kept, so comparisons below use single
        ' letters such as "O" and "S".
        rCat = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)
        STaxWC = GalreRen_TDS.CalculateTax(lblFY.Text, rCat, STotalIncome)


        ' The first four characters of the year label pick the rebate rule, checked newest first.
        ' The rebate never exceeds the computed tax.
        If lblFY.Text.Substring(0, 4) >= "2019" Then ''' 2019-20 budget (page 65)
            If STotalIncome <= 500000 Then
                ' With income 480000 and tax 15000, the rebate is 12500 and payable is 2500. At
                ' income 500001 the rebate is 0.
                STaxrebate = IIf(STaxWC > 12500, 12500, STaxWC)
            Else
                STaxrebate = 0
            End If
        ElseIf lblFY.Text.Substring(0, 4) >= "2017" Then
            If STotalIncome <= 350000 Then
                STaxrebate = IIf(STaxWC > 2500, 2500, STaxWC)
            Else
                STaxrebate = 0
            End If
        ElseIf lblFY.Text.Substring(0, 4) >= "2016" Then
            If STotalIncome <= 500000 Then
                STaxrebate = IIf(STaxWC > 5000, 5000, STaxWC)
            Else
                STaxrebate = 0
            End If
        ElseIf lblFY.Text.Substring(0, 4) >= "2013" Then
            If STotalIncome <= 500000 Then
                STaxrebate = IIf(STaxWC > 2000, 2000, STaxWC)
            Else
                STaxrebate = 0
            End If
        Else
            STaxrebate = 0
        End If
        STaxFinal = STaxWC - STaxrebate

        Dim rSTaxWC2025_26 As Double
        Dim DoubleTaxFlag As Boolean = False
        ' A PAN status of PANAPPLIED, blank, PANINVALID or PANNOTAVBL brings in a floor of 20% of
        ' total income. When the floor is higher, it replaces payable tax, clears the rebate and
        ' sets DoubleTaxFlag.
        If rPANStatus = "PANAPPLIED" Or rPANStatus = "" Or rPANStatus = "PANINVALID" Or rPANStatus = "PANNOTAVBL" Then
            If lblFY.Text >= "2014-2015" Then
                ' Conditions are tried in order. A category other than O or S, or an O or S income
                ' not above its own limit, falls to the last branch with the lowest limit.
                If rCat = "O" And STotalIncome > 500000 Then
                    ' Income 600000 in category O gives a floor of 120000, which replaces any
                    ' smaller payable tax.
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        STaxrebate = 0
                        DoubleTaxFlag = True
                    End If
                ElseIf rCat = "S" And STotalIncome > 300000 Then
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        DoubleTaxFlag = True
                        STaxrebate = 0
                    End If
                ElseIf STotalIncome > 250000 Then
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        DoubleTaxFlag = True
                        STaxrebate = 0
                    End If
                End If
            Else
                If rCat = "O" And STotalIncome > 500000 Then
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        STaxrebate = 0
                        DoubleTaxFlag = True
                    End If
                ElseIf rCat = "S" And STotalIncome > 250000 Then
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        DoubleTaxFlag = True
                        STaxrebate = 0
                    End If
                ElseIf STotalIncome > 200000 Then
                    rSTaxWC2025_26 = (STotalIncome * 0.2)
                    If STaxFinal < rSTaxWC2025_26 Then
                        STaxFinal = rSTaxWC2025_26
                        DoubleTaxFlag = True
                        STaxrebate = 0
                    End If
                End If
            End If
        End If

        ' The surcharge is worked out on the payable tax after the 20% floor, not on the tax
        ' before the rebate.
        STaxSC = System.Math.Round(GalreRen_TDS.CalcIndividualSC(lblFY.Text, rCat, STaxFinal, STotalIncome), 2)
        ' Math.Round with no mode rounds halves to even, so 2.5 is shown as 2.
        sprEntry_Sheet1.Cells(9, 3).Value = Math.Round(STaxWC) 'TAX
        sprEntry_Sheet1.Cells(10, 3).Value = Math.Round(STaxrebate) 'REBATE
        sprEntry_Sheet1.Cells(11, 3).Value = Math.Round(STaxFinal) 'TAX PAYABLE
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(STaxSC) 'SUR CHARGE
        ' When the 20% floor applies, cess is set to 0 and the flag cell shows "Yes".
        If DoubleTaxFlag = True Then
            sprEntry_Sheet1.Cells(1, 5).Value = 0 'EDUCATION CESS
            sprEntry_Sheet1.Cells(9, 5).Text = "Yes"
        Else
            ' Cess is 3% of payable tax plus surcharge, or 4% from 2018-2019 on. Example: 20000
            ' payable and 1000 surcharge give 630 at 3%.
            Dim rCessRate As Double = IIf(lblFY.Text.Substring(0, 4) >= "2018", 0.04, 0.03)
            sprEntry_Sheet1.Cells(1, 5).Value = Math.Round((STaxFinal + STaxSC) * rCessRate) 'EDUCATION CESS
            sprEntry_Sheet1.Cells(9, 5).Text = "No"
        End If
' L0 is the single exit, reached normally or through Resume after the error message.
L0:     Exit Sub
L1:     MsgBox("Error at frmAnnualSalaryComputation : SalaryTaxCalculation " & vbCrLf & Err.Description, MsgBoxStyle.Information + MsgBoxStyle.SystemModal)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing is left entirely to ClearTransaction.
    ''' </summary>
    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub

    ''' <summary>
    ''' Loading is left entirely to LoadAllTransaction.
    ''' </summary>
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        LoadAllTransaction()
    End Sub

    ''' <summary>
    ''' The hover and leave pairs borrow the Image and BackgroundImage of btnImage on
    ''' frmAssesseeIndex's default instance. Every button therefore shares one highlighted and one
    ''' normal look.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF8_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
