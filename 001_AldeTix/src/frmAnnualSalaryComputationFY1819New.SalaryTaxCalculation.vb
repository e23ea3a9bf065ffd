' Computes a salaried assessee's annual income tax from the spreadsheet grid and writes the
' results back into the same grid. The single calculation routine reads taxable income, PAN
' status, residential status and a regime flag from fixed cells. It picks a slab calculator,
' applies a year-dependent rebate, and gets surcharge from the net tax. It may then raise tax to a
' flat 20% for PAN statuses other than a valid PAN, and finally writes tax, rebate, surcharge,
' cess and a flat-tax indicator. The remaining handlers close or clear the form, reload
' transactions, and swap button images on hover.
Imports System.Data.OleDb
Imports FarPoint.Win

Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    'Salary Tax Calculation - Used in Form Load and Calculate Button
    Private Sub SalaryTaxCalculation()
        Dim MdeTaxAmount As Double = 0
        Dim MdeNetTaxAmount As Double = 0
        Dim MdeTaxIncome As Double = 0
        Dim DefaultTaxAmount As Double = 0
        Dim EnableRebate As Double = 0
        Dim MstrPanStatus As String = ""
        Dim MstrResidentialStatus As String = ""
        Dim DefaultSC As Double = 0

        ' Val turns empty or non-numeric cell text into 0, so a blank income cell yields zero tax
        ' rather than an error.
        MdeTaxIncome = Val(sprEntry_Sheet1.Cells(13, 3).Value)

        MstrPanStatus = sprEntry_Sheet1.Cells(2, 1).Text
        ' Only the first character of the residential status text is kept; the flat-tax rules
        ' below test it against "O" and "S".
        MstrResidentialStatus = Strings.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)


        'By Default New Tax Regime - Post Budget 2023
        If lblFY.Text >= "2023-2024" And sprEntry_Sheet1.Cells(14, 7).Value = False Then
            'New Tax Regime
            DefaultTaxAmount = TaxPro_TDS.CalculateTaxNewTaxRegime(lblFY.Text, MstrResidentialStatus, MdeTaxIncome - Val(sprEntry_Sheet1.Cells(12, 7).Value) + Val(sprEntry_Sheet1.Cells(5, 7).Value))

        ElseIf lblFY.Text >= "2020-2021" And lblFY.Text <= "2022-2023" And sprEntry_Sheet1.Cells(14, 7).Value = True Then
            'New Tax Regime
            DefaultTaxAmount = TaxPro_TDS.CalculateTaxNewTaxRegime(lblFY.Text, MstrResidentialStatus, MdeTaxIncome - Val(sprEntry_Sheet1.Cells(12, 7).Value) + Val(sprEntry_Sheet1.Cells(5, 7).Value))
        Else
            ' Reached for years before 2020-2021, for 2020-2021 to 2022-2023 when cell (14,7) is
            ' False, and for 2023-2024 onward when it is True. The year labels compare as text, so
            ' the checks rely on the "YYYY-YYYY" form. Unlike the branches above, this one uses
            ' raw income without the (12,7) and (5,7) adjustments.
            DefaultTaxAmount = TaxPro_TDS.CalculateTax(lblFY.Text, MstrResidentialStatus, MdeTaxIncome)
        End If

        'Rebate Calculation
        If lblFY.Text.Substring(0, 4) >= 2025 And sprEntry_Sheet1.Cells(14, 7).Value = False Then
            ' Full rebate up to a 60000 cap when income is at most 1,200,000; for example, a
            ' computed tax of 45000 is rebated entirely, leaving zero.
            If MdeTaxIncome <= 1200000 Then
                EnableRebate = IIf(DefaultTaxAmount > 60000, 60000, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If
            'Added for nealy relief in Section 87A
            If Math.Round(DefaultTaxAmount, 0) - (Math.Round(MdeTaxIncome, 0) - 1200000) > 0 And MdeTaxIncome > 1200000 And MdeTaxIncome <= 1275000 Then
                ' Applies only just above 1,200,000, where the first test left the rebate at zero.
                ' For example, income 1,250,000 with tax 90000 gives 90000 - 50000 = 40000 rebate,
                ' so net tax equals the 50000 excess over the threshold.
                EnableRebate = Math.Round(DefaultTaxAmount, 0) - (Math.Round(MdeTaxIncome, 0) - 1200000)
                If EnableRebate > 60000 Then
                    EnableRebate = EnableRebate - 60000
                End If
                If EnableRebate < 0 Then
                    EnableRebate = 0
                End If
            End If
        ElseIf lblFY.Text.Substring(0, 4) >= 2023 And sprEntry_Sheet1.Cells(14, 7).Value = False Then
            ' Same pattern as the block above, with a 700,000 income limit, a 25000 cap and a
            ' marginal band up to 727,778.
            If MdeTaxIncome <= 700000 Then
                EnableRebate = IIf(DefaultTaxAmount > 25000, 25000, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If

            'Added on 28 Jul 2023 for nealy relief in Section 87A
            If Math.Round(DefaultTaxAmount, 0) - (Math.Round(MdeTaxIncome, 0) - 700000) > 0 And MdeTaxIncome > 700000 And MdeTaxIncome <= 727778 Then
                EnableRebate = Math.Round(DefaultTaxAmount, 0) - (Math.Round(MdeTaxIncome, 0) - 700000)
                If EnableRebate > 25000 Then
                    EnableRebate = EnableRebate - 25000
                End If
                If EnableRebate < 0 Then
                    EnableRebate = 0
                End If
            End If
        ElseIf MdeTaxIncome >= 0 And lblFY.Text.Substring(0, 4) >= 2019 Then
            ' Also reached for 2023 onward when the regime flag is True, because those years still
            ' satisfy the 2019 test.
            If MdeTaxIncome <= 500000 Then
                EnableRebate = IIf(DefaultTaxAmount > 12500, 12500, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If
        ElseIf MdeTaxIncome >= 0 And lblFY.Text.Substring(0, 4) >= 2017 Then
            If MdeTaxIncome <= 350000 Then
                EnableRebate = IIf(DefaultTaxAmount > 2500, 2500, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If
        ElseIf MdeTaxIncome >= 0 And lblFY.Text.Substring(0, 4) >= 2016 Then
            If MdeTaxIncome <= 500000 Then
                EnableRebate = IIf(DefaultTaxAmount > 5000, 5000, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If
        ElseIf MdeTaxIncome >= 0 And lblFY.Text.Substring(0, 4) >= 2013 Then
            If MdeTaxIncome <= 500000 Then
                EnableRebate = IIf(DefaultTaxAmount > 2000, 2000, DefaultTaxAmount)
            Else
                EnableRebate = 0
            End If
        Else
            EnableRebate = 0
        End If

        ' Net tax after rebate drives both surcharge and cess; it can go no lower than zero,
        ' because every rebate is capped at the computed tax.
        MdeNetTaxAmount = DefaultTaxAmount - EnableRebate

        'Calculate Default Surcharge - 07 Nov 2016
        DefaultSC = TaxPro_TDS.CalcIndividualSC(lblFY.Text, MstrResidentialStatus, MdeNetTaxAmount, MdeTaxIncome)

        'Added on 28 Jul 2023
        'Flag for 20% flat tax
        Dim flatTaxApplied As Boolean = False

        ' Blank PAN status counts the same as the three named statuses. Surcharge was already
        ' computed from the pre-flat net tax and is not recomputed if the tax is raised here.
        If MstrPanStatus = "PANAPPLIED" Or MstrPanStatus = "" Or MstrPanStatus = "PANINVALID" Or MstrPanStatus = "PANNOTAVBL" Then
            'This is added on 26 May 2021 as per Income Tax until Financial Year 2021-2022
            'If 20% of taxable income is greater than calculated tax then 20% of the taxable income should be consideered - START
            If MstrResidentialStatus = "O" Then
                Dim FlatTaxableIncome As Double
                ' For example, income 600,000 with net tax 20000 gives a flat amount of 120000.
                ' Because 120000 exceeds 20000 and the income is above 500,000, tax becomes 120000
                ' with no rebate.
                FlatTaxableIncome = MdeTaxIncome * 0.2
                If MdeTaxIncome > 500000 And MdeNetTaxAmount < FlatTaxableIncome Then
                    MdeNetTaxAmount = FlatTaxableIncome
                    DefaultTaxAmount = FlatTaxableIncome
                    EnableRebate = 0
                    flatTaxApplied = True
                End If
            ElseIf MstrResidentialStatus = "S" Then
                Dim FlatTaxableIncome As Double
                FlatTaxableIncome = MdeTaxIncome * 0.2
                ' Same comparison as above, but the income threshold is 300,000 for this status.
                If MdeTaxIncome > 300000 And MdeNetTaxAmount < FlatTaxableIncome Then
                    MdeNetTaxAmount = FlatTaxableIncome
                    DefaultTaxAmount = FlatTaxableIncome
                    flatTaxApplied = True
                    EnableRebate = 0
                End If
            Else
                ' Reached only by statuses other than "O" and "S", to which the 250,000 test
                ' applies.
                If MdeTaxIncome > 250000 Then
                    ' Same comparison again, but with a 250,000 threshold.
                    Dim FlatTaxableIncome As Double
                    FlatTaxableIncome = MdeTaxIncome * 0.2
                    If MdeNetTaxAmount < FlatTaxableIncome Then
                        MdeNetTaxAmount = FlatTaxableIncome
                        DefaultTaxAmount = FlatTaxableIncome
                        flatTaxApplied = True
                        EnableRebate = 0
                    End If
                End If
            End If

            'This is added on 26 May 2021 as per Income Tax until Financial Year 2021-2022, only for PAN Applied
            'If 20% of taxable income is greater than calculated tax then 20% of the taxable income should be consideered - END
            '-----------------------------------------------------------------------------------------------------------------------
        End If

        ' Results are rounded to whole units only when written, so the intermediate values above
        ' keep full precision.
        sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(DefaultSC, 0)

        ' When flat tax applied, this holds the flat amount and the rebate cell below holds zero.
        sprEntry_Sheet1.Cells(14, 3).Value = Math.Round(DefaultTaxAmount, 0)
        sprEntry_Sheet1.Cells(15, 3).Value = Math.Round(EnableRebate, 0)

        '18 Mar 2016
        'If New Cess Amount I Added then leave the Existing Cess Added Cell to Zero as there is only one cess.
        '*****************************************************************************************************
        If flatTaxApplied = True Then
            ' No cess is charged on the flat amount, and cell (8,5) records which path was taken.
            sprEntry_Sheet1.Cells(1, 5).Value = 0
            'Added on 07 Mar 2024
            sprEntry_Sheet1.Cells(8, 5).Text = "Yes"
        Else
            ' Cess is 4% of net tax plus surcharge; for example, net tax 50000 and surcharge 5000
            ' give 2200.
            sprEntry_Sheet1.Cells(1, 5).Value = Math.Round(((MdeNetTaxAmount + DefaultSC) * 0.04), 0)
            'Added on 07 Mar 2024
            sprEntry_Sheet1.Cells(8, 5).Text = "No"
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without saving or confirmation.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF7.Click
        ' F7 resets the entry grid through the form's clearing routine.
        ClearTransaction()
    End Sub
    Private Sub btnF6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF6.Click
        ' F6 reloads the stored transactions into the form.
        LoadAllTransaction()
    End Sub
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ' Hover shows the Image of the shared button template on frmAssesseeIndex; leaving
        ' restores that template's BackgroundImage. The F5 to F8 handlers below repeat this
        ' pairing for their own buttons.
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        Me.btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseHover
        Me.btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseLeave
        Me.btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseHover
        Me.btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseLeave
        Me.btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseHover
        Me.btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseLeave
        Me.btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnF8_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseHover
        Me.btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnF8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseLeave
        Me.btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


End Class
