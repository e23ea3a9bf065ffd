' Computes slab income tax and surcharge for a financial-year label such as "2024-2025", and
' exports a FarPoint grid to a file the user picks. CalcIndividualSC chooses surcharge limits and
' rates by comparing the year label as text, and reads the regime choice from two open forms. It
' then caps the surcharge using the tax at the crossed limit, which it gets from CalculateTax or
' CalculateTaxNewTaxRegime. The year labels are compared as plain strings, which orders them by
' year as long as they keep the "YYYY-YYYY" shape. RoundNumberToNearest10 is a standalone rounding
' helper, and the export routine shares no state with the tax code.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO.File
Imports System.IO
Imports PELVINOR.License
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Module GalreRen_TDS
    ''' <summary>
    ''' Writes the active sheet of the given grid as HTML, then renames the result to the .xls name
    ''' chosen in a save dialog, so the saved file holds an HTML table rather than a binary
    ''' workbook. Cancelling the dialog returns before any file is touched. Any runtime error is
    ''' shown in a message box and the method returns.
    ''' </summary>
    Public Sub ExportSpreadsheetToExcel(ByVal strSpreadName As FarPoint.Win.Spread.FpSpread)

        On Error GoTo ErrHandler

        Dim fpSpread As FarPoint.Win.Spread.FpSpread

        Dim strFolderName As String
        Dim strFileName As String
        Dim strFilePath As String

        Dim SharedView As New FarPoint.Win.Spread.SheetView
        Dim NewView As New FarPoint.Win.Spread.SheetView

        fpSpread = strSpreadName

        Dim objSaveFileDialog As New SaveFileDialog
        objSaveFileDialog.Filter = "Microsoft Excel Files (*.xls)|*.xls"
        objSaveFileDialog.FilterIndex = 1
        If objSaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        strFileName = objSaveFileDialog.FileName
        If Trim(strFileName) <> "" Then
            strFileName = My.Computer.FileSystem.GetName(strFileName)
            ' Only a trailing .xls extension is dropped, so "Tax.Q1.xls" is saved as "Tax.Q1.xls".
            If System.IO.Path.GetExtension(strFileName).ToLower() = ".xls" Then strFileName = System.IO.Path.GetFileNameWithoutExtension(strFileName)
        End If

        ' Rename below raises an error when its target already exists, so an earlier export with
        ' the same name is deleted first.
        If System.IO.File.Exists(My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".xls") Then
            System.IO.File.Delete(My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".xls")
        End If

        ' Hiding the row header keeps row numbers out of the exported table; it also changes the
        ' grid on screen and is not restored afterwards.
        fpSpread.ActiveSheet.RowHeader.Visible = False
        ' The folder comes from the dialog path and the name from the base name worked out above,
        ' so choosing Reports\Tax.xls writes Reports\Tax.html and then renames it to
        ' Reports\Tax.xls.
        fpSpread.ActiveSheet.SaveHtml(My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".html")
        Rename(My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".html", My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".xls")
        MsgBox("Report Successfully exported on " & My.Computer.FileSystem.GetParentPath(objSaveFileDialog.FileName) & "\" & strFileName & ".xls", MsgBoxStyle.Information)

ExitHandler:
    Exit Sub
ErrHandler:
    MsgBox("TaxPro TDS - ExportToExcelToolStripMenuItem_Click : " & vbCrLf & Err.Description)
    Resume ExitHandler

    End Sub

    ''' <summary>
    ''' Returns the surcharge on dblTaxAfterRebate for total income dblReturnedIncome. The rate
    ''' comes from the income tier that the year's table places the income in. For many year ranges
    ''' it is then lowered to a marginal-relief cap: the surcharge at the tier's lower limit plus
    ''' 70% of the income above that limit. strCategory is only passed to the slab calculators or
    ''' used to pick relief ranges for older years. Returns 0 when income does not exceed the first
    ''' limit, and also when an error is caught.
    ''' </summary>
    Public Function CalcIndividualSC(ByVal strFormFY As String, ByVal strCategory As String, ByVal dblTaxAfterRebate As Double, ByVal dblReturnedIncome As Double) As Double

        On Error GoTo ErrHandler

        ' Income limits at which each surcharge tier starts, paired by position with the rate
        ' strings below; a rate string is read with Val only when it is used.
        Dim decSurcharge10Income As Long, decSurcharge15Income As Long, decSurcharge25Income As Long, decSurcharge37Income As Long
        Dim decLSTSurcharge1 As Double, decLSTSurcharge2 As Double, decLSTSurcharge3 As Double
        Dim dblSurcharge As Double
        Dim flgNewRegimeOpted As Boolean = False
        Dim strSurchargeRate10Income As String = "", strSurchargeRate15Income As String = ""
        Dim strSurchargeRate25Income As String, strSurchargeRate37Income As String


        ' Cases are tested top-down, so each "Case Is >=" catches every label from its own year up
        ' to the next higher case; "2021-2022", for example, takes the "2019-2020" table.
        Select Case strFormFY
            Case Is >= "2023-2024"

                ' For 2023-2024 onward, a single non-empty row of the salary grid on
                ' frmForm24QFY201819New with "N" in column 4 marks the new regime, so that form
                ' must hold the current data before this is called.
                For intRow = 0 To frmForm24QFY201819New.sprSalary_Sheet1.NonEmptyRowCount - 1
                    If frmForm24QFY201819New.sprSalary_Sheet1.Cells(intRow, 4).Text = "N" Then
                        flgNewRegimeOpted = True
                    End If
                Next

                ' The annual computation form also marks the new regime when row 14 column 3 is
                ' positive and column 7 is False.
                If frmAnnualSalaryComputationFY1819New.sprEntry_Sheet1.Cells(14, 3).Value > 0 And frmAnnualSalaryComputationFY1819New.sprEntry_Sheet1.Cells(14, 7).Value = False Then
                    flgNewRegimeOpted = True
                End If


                ' The new-regime table has no 37% tier, so its surcharge tops out at 25%; the
                ' limits it does have match the other table.
                If flgNewRegimeOpted = True Then
                    decSurcharge10Income = 5000000 '' Limit for 10 % surcharge
                    strSurchargeRate10Income = "10"
                    decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                    strSurchargeRate15Income = "15"
                    decSurcharge25Income = 20000000 ''Limit for 25 % surcharge
                    strSurchargeRate25Income = "25"

                Else
                    decSurcharge10Income = 5000000 '' Limit for 10 % surcharge
                    strSurchargeRate10Income = "10"
                    decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                    strSurchargeRate15Income = "15"
                    decSurcharge25Income = 20000000 ''Limit for 25 % surcharge
                    strSurchargeRate25Income = "25"
                    decSurcharge37Income = 50000000 ''Limit for 37 % surcharge
                    strSurchargeRate37Income = "37"

                End If

            Case Is >= "2019-2020"

                decSurcharge10Income = 5000000 '' Limit for 10 % surcharge
                strSurchargeRate10Income = "10"
                decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "15"
                decSurcharge25Income = 20000000 ''Limit for 25 % surcharge
                strSurchargeRate25Income = "25"
                decSurcharge37Income = 50000000 ''Limit for 37 % surcharge
                strSurchargeRate37Income = "37"

            Case Is >= "2017-2018"

                decSurcharge10Income = 5000000 '' Limit for 10 % surcharge
                strSurchargeRate10Income = "10"
                decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "15"
            ' For 2016-2017 the first slot carries a 15% rate from 10,000,000 upward; this year's
            ' path below applies only the first-slot rate.
            Case Is >= "2016-2017"

                decSurcharge10Income = 10000000 '' Limit for 10 % surcharge
                strSurchargeRate10Income = "15"
                decSurcharge15Income = 100000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "15"
            ' For 2015-2016 the first slot applies 12% above 10,000,000.
            Case Is >= "2015-2016"

                decSurcharge10Income = 10000000 '' Limit for 10 % surcharge
                strSurchargeRate10Income = "12"
                decSurcharge15Income = 100000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "15"
            Case Is >= "2012-2013"

                '' Moving to checking FY's from 2012-13 onwards
                If strFormFY >= "2013-2014" Then

                    decSurcharge10Income = 10000000 '' Limit for 10 % surcharge
                    strSurchargeRate10Income = "10"
                    decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                    strSurchargeRate15Income = "5"  ''Till 2013 - 14, Only SC on Basic Tax.
                Else

                    decSurcharge10Income = 1000000 '' Limit for 10 % surcharge
                    strSurchargeRate10Income = "0"
                    decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                    strSurchargeRate15Income = "5"
                End If

            ' Labels below 2012-2013 match only these exact strings.
            Case Is = "2011-2012"

                decSurcharge10Income = 1000000 '' Till time of Report
                strSurchargeRate10Income = "0"
                decSurcharge15Income = 10000000
                strSurchargeRate15Income = "5"

            Case Is = "2010-2011"

                decSurcharge10Income = 1000000 '' Till time of Report
                strSurchargeRate10Income = "0"
                decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "7.5"

            Case Is = "2009-2010"

                decSurcharge10Income = 1000000 '' Till time of Report
                strSurchargeRate10Income = "0"
                decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "10"

            Case Is = "2008-2009"

                decSurcharge10Income = 1000000 '' Till time of Report
                strSurchargeRate10Income = "10"
                decSurcharge15Income = 10000000 '' Limit for 15 % surcharge
                strSurchargeRate15Income = "10"
        End Select

        ' Surcharge applies only when income is strictly above the first limit; income equal to
        ' the limit yields 0.
        If dblReturnedIncome > decSurcharge10Income Then
            ' The starting figure is the first tier's flat rate on the whole tax, for example 10%
            ' of a 1,400,000 tax is 140,000. The branches below replace it with a higher tier's
            ' rate or lower it to the relief cap.
            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate10Income) / 100)

            ' Only the last four characters are compared, so "2024-2025" is tested as "2025". A
            ' four-character string sorts before any longer label it is a prefix of, so "2010"
            ' ranks below "2010-2011" and falls through to the last case.
            Select Case Right(strFormFY, 4)
                Case Is >= "2020"

                    ' Under the new regime, the tax at each limit is taken from the new-regime
                    ' slabs.
                    If flgNewRegimeOpted = True And strFormFY >= "2023-2024" Then
                        If dblReturnedIncome > decSurcharge25Income Then
                            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate25Income) / 100)

                            Dim dblNewRegimeTax_Base As Double = CalculateTaxNewTaxRegime(strFormFY, strCategory, decSurcharge25Income)
                            Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate15Income) / 100)
                            ' The cap for the 25% tier is 15% surcharge on the new-regime tax at
                            ' 20,000,000, plus 70% of the income above it; the lower of this cap
                            ' and the flat 25% is kept.
                            decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge25Income) - (dblReturnedIncome - decSurcharge25Income) * 0.3

                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                        ElseIf dblReturnedIncome > decSurcharge15Income Then
                            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate15Income) / 100)

                            Dim dblNewRegimeTax_Base As Double = CalculateTaxNewTaxRegime(strFormFY, strCategory, decSurcharge15Income)
                            Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate10Income) / 100)

                            ' Worked case for 2024-2025 with income 10,200,000: new-regime tax at
                            ' the 10,000,000 limit is 2,715,000, and 10% of that is 271,500.
                            ' Adding 70% of 200,000, which is 140,000, gives a cap of 411,500. If
                            ' tax after rebate is 2,775,000, a flat 15% would be 416,250, so
                            ' 411,500 is returned.
                            decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge15Income) - (dblReturnedIncome - decSurcharge15Income) * 0.3
                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2

                        Else
                            ' Below the second limit no surcharge is due at the first limit
                            ' itself, so the cap is just 70% of the excess; income 5,100,000 caps
                            ' the surcharge at 70,000.
                            decLSTSurcharge2 = dblReturnedIncome - decSurcharge10Income - (dblReturnedIncome - decSurcharge10Income) * 0.3
                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                        End If
                    Else

                        ' This branch takes the old regime for 2023-2024 onward and every label
                        ' from 2019-2020 to 2022-2023. It uses CalculateTax for the tax at each
                        ' limit and the four-tier table that ends at 37%.
                        If dblReturnedIncome > decSurcharge37Income Then
                            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate37Income) / 100)

                            Dim dblNewRegimeTax_Base As Double = CalculateTax(strFormFY, strCategory, decSurcharge37Income)
                            Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate25Income) / 100)
                            decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge37Income) - (dblReturnedIncome - decSurcharge37Income) * 0.3

                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2

                        ElseIf dblReturnedIncome > decSurcharge25Income Then
                            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate25Income) / 100)

                            Dim dblNewRegimeTax_Base As Double = CalculateTax(strFormFY, strCategory, decSurcharge25Income)
                            Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate15Income) / 100)
                            decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge25Income) - (dblReturnedIncome - decSurcharge25Income) * 0.3

                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2

                        ElseIf dblReturnedIncome > decSurcharge15Income Then
                            decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate15Income) / 100)

                            Dim dblNewRegimeTax_Base As Double = CalculateTax(strFormFY, strCategory, decSurcharge15Income)
                            Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate10Income) / 100)

                            decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge15Income) - (dblReturnedIncome - decSurcharge15Income) * 0.3
                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                        Else
                            decLSTSurcharge2 = dblReturnedIncome - decSurcharge10Income - (dblReturnedIncome - decSurcharge10Income) * 0.3
                            If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                        End If
                    End If

                ' Labels ending in 2018 or 2019 (2017-2018, 2018-2019) have only the 10% and 15%
                ' tiers.
                Case Is >= "2018"

                    If dblReturnedIncome > decSurcharge15Income Then
                        decLSTSurcharge1 = dblTaxAfterRebate * (Microsoft.VisualBasic.Val(strSurchargeRate15Income) / 100)
                        Dim dblNewRegimeTax_Base As Double = CalculateTax(strFormFY, strCategory, decSurcharge15Income)
                        Dim dblNewRegimeTax_Surcharge As Double = dblNewRegimeTax_Base * (Microsoft.VisualBasic.Val(strSurchargeRate10Income) / 100)
                        decLSTSurcharge2 = dblNewRegimeTax_Surcharge + (dblReturnedIncome - decSurcharge15Income) - (dblReturnedIncome - decSurcharge15Income) * 0.3
                        If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                    Else
                        decLSTSurcharge2 = dblReturnedIncome - decSurcharge10Income - (dblReturnedIncome - decSurcharge10Income) * 0.3
                        If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                    End If

                ' For label 2016-2017 there is no upper bound: 70% of the excess above 10,000,000
                ' replaces the flat rate only when it is smaller, so income 10,050,000 caps the
                ' surcharge at 35,000.
                Case Is >= "2017"

                    Select Case strCategory
                        Case Else
                            If dblReturnedIncome >= 10000001 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                    End Select

                ' For 2015-2016 the relief cap is tried only inside an income range that depends
                ' on the category; above that range the flat rate stands.
                Case Is >= "2016"
                    Select Case strCategory
                        Case "S"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10509640 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If

                        Case "O"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10506020 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                        Case Else
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10510550 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                    End Select

                ' Label 2014-2015 uses the same range-limited check, with its own upper bounds per
                ' category.
                Case Is >= "2015"
                    Select Case strCategory
                        Case "S"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10421640 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If

                        Case "O"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10417910 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                        Case Else
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10421640 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                    End Select

                ' Label 2013-2014 uses the same range-limited check, with its own upper bounds.
                Case Is >= "2014"
                    Select Case strCategory
                        Case "S"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10421640 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If

                        Case "O"
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10417910 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                        Case Else
                            If dblReturnedIncome >= 10000001 And dblReturnedIncome <= 10422380 Then
                                decLSTSurcharge2 = (dblReturnedIncome - 10000000) * 0.7
                                If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                            End If
                    End Select

                ' Labels ending in 2011, 2012 or 2013 land here and get no surcharge.
                Case Is >= "2010-2011"
                    decLSTSurcharge1 = 0

                ' Labels ending in 2007 through 2010 land here; relief of 70% of the excess over
                ' 1,000,000 is tried only up to 1,037,310.
                Case Is >= "2006-2007"
                    If dblReturnedIncome >= 1000001 And dblReturnedIncome <= 1037310 Then
                        decLSTSurcharge2 = (dblReturnedIncome - 1000000) * 0.7
                        If decLSTSurcharge2 < decLSTSurcharge1 Then decLSTSurcharge1 = decLSTSurcharge2
                    End If
            End Select

            dblSurcharge = decLSTSurcharge1
        Else
            dblSurcharge = 0
        End If

        ' Return leaves before the labels. A caught error shows a message and exits through
        ' ExitHandler, so the function returns its default result of 0.
        Return dblSurcharge
        
ExitHandler:
        Exit Function
ErrHandler:
        MsgBox("Error at CalcIndividualSC : " & Err.Description)

        Resume ExitHandler
    End Function
    ''' <summary>
    ''' Returns old-regime slab tax in three bands: the lowest-band rate between the third and
    ''' second limits, 20% up to the first limit, and 30% above it. The category raises the third
    ''' limit: "S" and "O" from 2012-2013 on, "W" and "S" for the older labels. Labels that no case
    ''' matches leave every limit and rate at zero, so the result is 0. No surcharge or rebate is
    ''' added here.
    ''' </summary>
    Public Function CalculateTax(strFormFY As String, strCategory As String, dblTaxableIncome As Double) As Double
        ' Runtime errors skip only the failing statement, so the caller gets whatever was last
        ' assigned, or 0 if nothing was, rather than an exception.
        On Error Resume Next
        Dim intLimitOne As Long
        Dim strSlabOneRate As String
        Dim intLimitTwo As Long
        Dim strSlabTwoRate As String
        Dim intLimitThree As Long
        Dim strSlabThreeRate As String
        Dim dblNewlimit1 As Double
        Dim dblNewlimit2 As Long, dblNewlimit3 As Long
        Dim dblNewlimit1Rate, dblNewlimit2Rate, dblNewlimit3Rate As Double

        ' Ranges are tested newest first; every label from 2017-2018 onward shares the 5% lowest
        ' band.
        Select Case strFormFY
            Case Is >= "2017-2018"
                dblNewlimit1 = 1000000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 500000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 250000
                dblNewlimit3Rate = 0.05
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 250000
                    Case "S"
                        dblNewlimit3 = 300000
                        dblNewlimit2 = 500000
                    Case "O"
                        dblNewlimit3 = 500000
                        dblNewlimit2 = 500000
                End Select

                intLimitOne = 5000000
                strSlabOneRate = 10
                intLimitTwo = 10000000
                strSlabTwoRate = 15
            ' Labels 2014-2015 to 2016-2017 use a 10% lowest band starting at 250,000 for the
            ' default category.
            Case Is >= "2014-2015"
                dblNewlimit1 = 1000000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 500000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 250000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 250000
                    Case "S"
                        dblNewlimit3 = 300000
                        dblNewlimit2 = 500000
                    Case "O"
                        dblNewlimit3 = 500000
                        dblNewlimit2 = 500000
                End Select

                intLimitOne = 10000000
                strSlabOneRate = 10
                intLimitTwo = 10000000
                strSlabTwoRate = 5

            Case Is >= "2012-2013"
                dblNewlimit1 = 1000000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 500000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 200000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 200000
                    Case "S"
                        dblNewlimit3 = 250000
                        dblNewlimit2 = 500000
                    Case "O"
                        dblNewlimit3 = 500000
                        dblNewlimit2 = 500000
                End Select
                If strFormFY < "2013-2014" Then
                    intLimitOne = 1000000
                    strSlabOneRate = 0
                    intLimitTwo = 10000000
                    strSlabTwoRate = 5
                Else
                    intLimitOne = 10000000
                    strSlabOneRate = 10
                    intLimitTwo = 10000000
                    strSlabTwoRate = 5
                End If


            ' Older years match only their exact label; category "O" is not listed here, so it
            ' keeps the default third limit.
            Case "2011-2012"
                dblNewlimit1 = 800000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 500000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 180000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 190000
                    Case "S"
                        dblNewlimit3 = 240000
                        dblNewlimit2 = 500000
                End Select
                intLimitOne = 1000000
                strSlabOneRate = 0
                intLimitTwo = 10000000
                strSlabTwoRate = 5

            Case "2010-2011"
                dblNewlimit1 = 800000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 500000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 160000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 190000
                    Case "S"
                        dblNewlimit3 = 240000
                        dblNewlimit2 = 500000
                End Select
                intLimitOne = 1000000
                strSlabOneRate = 0
                intLimitTwo = 10000000
                strSlabTwoRate = 7.5


            Case "2009-2010"
                dblNewlimit1 = 500000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 300000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 160000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 190000
                    Case "S"
                        dblNewlimit3 = 240000
                        dblNewlimit2 = 300000
                End Select
                intLimitOne = 1000000
                strSlabOneRate = 0
                intLimitTwo = 10000000
                strSlabTwoRate = 10

            Case "2008-2009"
                dblNewlimit1 = 500000
                dblNewlimit1Rate = 0.3
                dblNewlimit2 = 300000
                dblNewlimit2Rate = 0.2
                dblNewlimit3 = 150000
                dblNewlimit3Rate = 0.1
                Select Case strCategory
                    Case "W"
                        dblNewlimit3 = 180000
                    Case "S"
                        dblNewlimit3 = 225000
                        dblNewlimit2 = 300000
                End Select
                intLimitOne = 1000000
                strSlabOneRate = 10
                intLimitTwo = 10000000
                strSlabTwoRate = 10
        End Select

        ' Example for 2020-2021, category "W", income 1,200,000: 30% of 200,000 is 60,000, 20% of
        ' 500,000 is 100,000 and 5% of 250,000 is 12,500, for a total of 172,500. For category "O"
        ' the second and third limits are both 500,000, so the lowest band adds nothing and the
        ' total is 160,000.
        If dblTaxableIncome > dblNewlimit1 Then
            CalculateTax = (dblTaxableIncome - dblNewlimit1) * dblNewlimit1Rate + ((dblNewlimit1 - dblNewlimit2) * dblNewlimit2Rate) + ((dblNewlimit2 - dblNewlimit3) * dblNewlimit3Rate)
        Else
            If dblTaxableIncome > dblNewlimit2 Then
                CalculateTax = (dblTaxableIncome - dblNewlimit2) * dblNewlimit2Rate + ((dblNewlimit2 - dblNewlimit3) * dblNewlimit3Rate)
            Else
                ' Income at or below the third limit leaves the result unassigned, which for a
                ' Double function means 0.
                If dblTaxableIncome > dblNewlimit3 Then
                    CalculateTax = (dblTaxableIncome - dblNewlimit3) * dblNewlimit3Rate
                Else

                End If
            End If
        End If


    End Function
    ''' <summary>
    ''' Returns new-regime slab tax, taxing each band at its own rate. The band table is picked by
    ''' label: 2025-2026 onward, 2024-2025, 2023-2024, or anything earlier. The category is not
    ''' read, and no rebate or surcharge is applied.
    ''' </summary>
    Public Function CalculateTaxNewTaxRegime(ByVal strFormFY As String, ByVal strCategory As String, ByVal dblTaxableIncome As Double) As Double
        On Error Resume Next
        Dim intLimitOne As Long
        Dim strSlabOneRate As String
        Dim intLimitTwo As Long
        Dim strSlabTwoRate As String
        Dim intLimitThree As Long
        Dim strSlabThreeRate As String
        Dim dblNewlimit1 As Double
        Dim dblNewlimit1Rate, dblNewlimit2Rate, dblNewlimit3Rate As Double

        Dim ALimit As Long, ARate As Double, BSlabs As Long, BRate As Double, CSlabs As Long, CRate As Double
        Dim DSlabs As Long, DRate As Double, ESlabs As Long, ERate As Double, FSlabs As Long, FRate As Double
        Dim GSlabs As Long, GRate As Double

        Dim i As Double

        ' Labels are checked newest first, so every label from 2025-2026 upward uses these bands.
        If strFormFY >= "2025-2026" Then

            intLimitOne = 5000000
            strSlabOneRate = 10
            intLimitTwo = 10000000
            strSlabTwoRate = 15

            i = dblTaxableIncome

            ' Bands are 400,000 wide: 5% above 400,000, rising by five points per band to 30%
            ' above 2,400,000.
            ALimit = 400000
            ARate = 0.05
            BSlabs = 800000
            BRate = 0.1
            CSlabs = 1200000
            CRate = 0.15
            DSlabs = 1600000
            DRate = 0.2
            ESlabs = 2000000
            ERate = 0.25
            FSlabs = 2400000
            FRate = 0.3

            ' Assigning Nothing to a Double result sets it to 0, which remains the answer for
            ' income at or below ALimit.
            CalculateTaxNewTaxRegime = Nothing

            ' Each branch adds the partial top band plus every full band below it. For income
            ' 1,300,000: 15% of 100,000 is 15,000, plus 40,000 and 20,000 from the two full bands,
            ' for 75,000.
            If i > FSlabs Then
                CalculateTaxNewTaxRegime = (i - FSlabs) * FRate + (FSlabs - ESlabs) * ERate + (ESlabs - DSlabs) * DRate + _
                    (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > ESlabs Then
                CalculateTaxNewTaxRegime = (i - ESlabs) * ERate + _
                    (ESlabs - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > DSlabs Then
                CalculateTaxNewTaxRegime = (i - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + _
                    (BSlabs - ALimit) * ARate
            ElseIf i > CSlabs Then
                CalculateTaxNewTaxRegime = (i - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > BSlabs Then
                CalculateTaxNewTaxRegime = (i - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > ALimit Then
                CalculateTaxNewTaxRegime = (i - ALimit) * ARate
            Else
                'Nil Tax
            End If

        ElseIf strFormFY >= "2024-2025" Then

            intLimitOne = 5000000
            strSlabOneRate = 10
            intLimitTwo = 10000000
            strSlabTwoRate = 15

            i = dblTaxableIncome

            ' 2024-2025 has five bands, with 30% above 1,500,000.
            ALimit = 300000
            ARate = 0.05
            BSlabs = 700000
            BRate = 0.1
            CSlabs = 1000000
            CRate = 0.15
            DSlabs = 1200000
            DRate = 0.2
            ESlabs = 1500000
            ERate = 0.3

            CalculateTaxNewTaxRegime = Nothing
            If i > ESlabs Then
                CalculateTaxNewTaxRegime = (i - ESlabs) * ERate + (ESlabs - DSlabs) * DRate + _
                        (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > DSlabs Then
                ' For income 1,300,000 in 2024-2025: 20,000 + 30,000 + 30,000 + 20,000 gives
                ' 100,000.
                CalculateTaxNewTaxRegime = (i - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + _
                        (BSlabs - ALimit) * ARate
            ElseIf i > CSlabs Then
                CalculateTaxNewTaxRegime = (i - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > BSlabs Then
                CalculateTaxNewTaxRegime = (i - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > ALimit Then
                CalculateTaxNewTaxRegime = (i - ALimit) * ARate
            Else
                'Nil Tax
            End If
        ElseIf strFormFY >= "2023-2024" Then

            intLimitOne = 5000000
            strSlabOneRate = 10
            intLimitTwo = 10000000
            strSlabTwoRate = 15

            i = dblTaxableIncome

            ' 2023-2024 differs from 2024-2025 only in where the 10% and 15% bands start (600,000
            ' and 900,000).
            ALimit = 300000
            ARate = 0.05
            BSlabs = 600000
            BRate = 0.1
            CSlabs = 900000
            CRate = 0.15
            DSlabs = 1200000
            DRate = 0.2
            ESlabs = 1500000
            ERate = 0.3

            CalculateTaxNewTaxRegime = Nothing
            If i > ESlabs Then
                ' For income 1,600,000: 30,000 + 60,000 + 45,000 + 30,000 + 15,000 gives 180,000.
                CalculateTaxNewTaxRegime = (i - ESlabs) * ERate + (ESlabs - DSlabs) * DRate + _
                        (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > DSlabs Then
                CalculateTaxNewTaxRegime = (i - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + _
                        (BSlabs - ALimit) * ARate
            ElseIf i > CSlabs Then
                CalculateTaxNewTaxRegime = (i - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > BSlabs Then
                CalculateTaxNewTaxRegime = (i - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > ALimit Then
                CalculateTaxNewTaxRegime = (i - ALimit) * ARate
            Else
                'Nil Tax
            End If
        Else


            ' Any label below 2023-2024 uses six bands, each 250,000 wide, running from 250,000 to
            ' 1,500,000.
            intLimitOne = 5000000
            strSlabOneRate = 10
            intLimitTwo = 10000000
            strSlabTwoRate = 15

            i = dblTaxableIncome

            ALimit = 250000
            ARate = 0.05
            BSlabs = 500000
            BRate = 0.1
            CSlabs = 750000
            CRate = 0.15
            DSlabs = 1000000
            DRate = 0.2
            ESlabs = 1250000
            ERate = 0.25
            FSlabs = 1500000
            FRate = 0.3

            CalculateTaxNewTaxRegime = Nothing
            If i > FSlabs Then
                CalculateTaxNewTaxRegime = (i - FSlabs) * FRate + (FSlabs - ESlabs) * ERate + _
                    (ESlabs - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + _
                    (BSlabs - ALimit) * ARate
            ElseIf i > ESlabs Then
                CalculateTaxNewTaxRegime = (i - ESlabs) * ERate + _
                    (ESlabs - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + _
                    (BSlabs - ALimit) * ARate
            ElseIf i > DSlabs Then
                CalculateTaxNewTaxRegime = (i - DSlabs) * DRate + (DSlabs - CSlabs) * CRate + _
                    (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > CSlabs Then
                ' For income 1,000,000: 15% of 250,000 is 37,500, plus 25,000 and 12,500 from the
                ' full bands, for 75,000.
                CalculateTaxNewTaxRegime = (i - CSlabs) * CRate + (CSlabs - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > BSlabs Then
                CalculateTaxNewTaxRegime = (i - BSlabs) * BRate + (BSlabs - ALimit) * ARate
            ElseIf i > ALimit Then
                CalculateTaxNewTaxRegime = (i - ALimit) * ARate
            Else
                'Nil Tax
            End If

        End If


    End Function
    ''' <summary>
    ''' Rounds to a multiple of 10, going up when the rounded units digit is 5 or more. Int floors,
    ''' so negative input rounds toward the next multiple above: -12 gives -10.
    ''' </summary>
    Public Function RoundNumberToNearest10(ByVal dblNumber As Double) As Double

        Dim intThisDigit As Integer

        ' The units remainder is found with a floor, and Math.Round rounds halves to even, so a
        ' remainder of 4.5 becomes 4 while 4.6 becomes 5.
        intThisDigit = Math.Round(dblNumber - Int(dblNumber / 10) * 10)

        ' For example, 1234.6 gives 1240, while 1234.4 and 1234.5 both give 1230. A remainder of
        ' 9.6 rounds to 10 and also goes up, so 1239.6 gives 1240.
        If intThisDigit >= 5 And intThisDigit <> 0 Then
            RoundNumberToNearest10 = (Int(dblNumber / 10) + 1) * 10
        Else
            RoundNumberToNearest10 = Int(dblNumber / 10) * 10
        End If

    End Function

End Module
