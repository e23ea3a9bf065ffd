' Computes Indian-style slab income tax under the old and new regimes, the surcharge on that tax
' with marginal relief, and rounding to the nearest ten, all selected by financial-year labels of
' the form "YYYY-YYYY" that are compared as plain strings. CalcIndividualSC builds on the two tax
' functions: it calls CalculateTax or CalculateTaxNewTaxRegime to get the tax due at a surcharge
' threshold. The module also exports the active sheet of a FarPoint grid to an .xls-named file,
' and reports whether a table exists on SQL Server or MySQL, using the shared connections and the
' blnIsMySql flag. Errors are reported with message boxes, and the functions then return their
' default value.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports AldeTix.DataGateway
Imports AldeTix.PublicVariables
Imports AldeTix.DB_Interaction
Imports TPITTDSTools.modUtils
Imports System.IO
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.IE
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json.Linq
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft.Json
Imports TPITTDSTools
Imports System.Security.Cryptography
Imports RestSharp
Imports RestSharp.Authenticators
Imports HtmlAgilityPack
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Web
Imports Syncfusion.Pdf
Imports Syncfusion.XlsIO
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO.Rendering
Imports System.IO.Compression
Partial Module GalreRen_TDS

    ''' <summary>
    ''' Writes the active sheet of the given grid to a file the user picks. The sheet is saved as
    ''' HTML and the file is then renamed to the chosen .xls name, so the file holds HTML under an
    ''' Excel extension.
    ''' </summary>
    Public Sub ExportSpreadsheetToExcel(strSpreadName As FarPoint.Win.Spread.FpSpread)
        On Error GoTo L1
        Dim fpSpread1, fpSpread2 As FarPoint.Win.Spread.FpSpread
        Dim NewSheetView1 As New FarPoint.Win.Spread.SheetView
        Dim NewSheetView2 As New FarPoint.Win.Spread.SheetView
        fpSpread1 = strSpreadName

        Dim xlObject As Object

        Dim strName As String
        Dim fileName As String
        Const strFORMAT As String = "Microsoft Excel Files (*.xls)|*.xls"
        Dim fileDlg As New SaveFileDialog

        fileDlg.Filter = strFORMAT
        fileDlg.FilterIndex = 1
        ' Cancelling returns before any file is touched and before the grid is changed.
        If fileDlg.ShowDialog = DialogResult.Cancel Then Exit Sub
        fileName = fileDlg.FileName
        If Trim(fileName) <> "" Then
            strName = My.Computer.FileSystem.GetName(fileName)
            ' Only a trailing .xls extension is dropped, so "Q1.final.xls" becomes "Q1.final".
            If Path.GetExtension(strName).ToLower() = ".xls" Then strName = Path.GetFileNameWithoutExtension(strName)
        End If
        ' Any existing file of that name is deleted first because Rename raises an error when the
        ' target already exists. That error would jump to L1 after the HTML copy had already been
        ' written.
        If File.Exists(My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".xls") Then
            File.Delete(My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".xls")
        End If

        ' Hiding the row header keeps the row-number column out of the export. Nothing here sets
        ' it back, so the grid stays without it after the call.
        fpSpread1.ActiveSheet.RowHeader.Visible = False

        fpSpread1.ActiveSheet.SaveHtml(My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".html")

        ' Only the extension changes, so choosing C:\Out\Q1.xls first writes C:\Out\Q1.html and
        ' then renames it to C:\Out\Q1.xls.
        Rename(My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".html", My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".xls")
        MsgBox("Report Successfully exported on " & My.Computer.FileSystem.GetParentPath(fileDlg.FileName) & "\" & strName & ".xls", MsgBoxStyle.Information)
L0:
        Exit Sub
L1:
        MsgBox("GalreRen TDS - ExportToExcelToolStripMenuItem_Click : " & vbNewLine & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns the surcharge on dblTaxAfterRebate for an income of dblReturnedIncome. It finds the
    ''' highest slab the income crosses, applies that slab's rate to the tax, and then computes a
    ''' marginal-relief alternative: the surcharge due at the threshold plus 70% of the income above
    ''' it. The smaller of the two is returned. The result is 0 when the income does not exceed the
    ''' first slab, and 0 on error.
    ''' </summary>
    Public Function CalcIndividualSC(strFormFY As String, strCategory As String, dblTaxAfterRebate As Double, dblReturnedIncome As Double) As Double
        On Error GoTo L1
        ' Slabs are Long amounts and rates are percentage strings read with Val. A rate left empty
        ' gives Val("") = 0, so a slab with no rate adds no surcharge.
        Dim strSLAB_1 As Long, strRATE_1 As String, strSLAB_2 As Long, strRATE_2 As String, strSLAB_3 As Long, strRATE_3 As String, strSLAB_4 As Long, strRATE_4 As String
        Dim dblReturnedAmt As Double, dblRateAmt As Double, dblSCAmt As Double, dblSC As Double
        ' This flag chooses the three-slab set below and makes the relief step use
        ' CalculateTaxNewTaxRegime instead of CalculateTax. It starts False and nothing in this
        ' function changes it.
        Dim blnIsAMT As Boolean = False
        strRATE_1 = ""
        strRATE_2 = ""

        ' Labels are compared lexically, which orders "YYYY-YYYY" strings by year, so "2021-2022"
        ' >= "2019-2020". The first matching Case wins, which is why the cases run from newest to
        ' oldest.
        Select Case strFormFY

            Case Is >= "2023-2024"
                If blnIsAMT = True Then
                    strSLAB_1 = 5000000
                    strRATE_1 = "10"
                    strSLAB_2 = 10000000
                    strRATE_2 = "15"
                    strSLAB_3 = 20000000
                    'PCOLIVE-1214-added to change prior FY rates to current FY rates
                    strRATE_3 = "25"
                    'PCOLIVE-1214-ENDS
                Else
                    strSLAB_1 = 5000000
                    strRATE_1 = "10"
                    strSLAB_2 = 10000000
                    strRATE_2 = "15"
                    strSLAB_3 = 20000000
                    'PCOLIVE-1214-added to change prior FY rates to current FY rates
                    strRATE_3 = "25"
                    'PCOLIVE-1214-ENDS
                    strSLAB_4 = 50000000
                    strRATE_4 = "37"
                End If
            ' Covers 2019-2020 up to 2022-2023, with four slabs: 5,000,000 / 10,000,000 /
            ' 20,000,000 / 50,000,000 at 10 / 15 / 25 / 37 percent.
            Case Is >= "2019-2020"
                strSLAB_1 = 5000000
                strRATE_1 = "10"
                strSLAB_2 = 10000000
                strRATE_2 = "15"
                strSLAB_3 = 20000000
                strRATE_3 = "25"
                strSLAB_4 = 50000000
                strRATE_4 = "37"
            ' Only two slabs are set here, so strSLAB_3 and strSLAB_4 stay 0.
            Case Is >= "2017-2018"
                strSLAB_1 = 5000000
                strRATE_1 = "10"
                strSLAB_2 = 10000000
                strRATE_2 = "15"
            Case Is >= "2016-2017"
                strSLAB_1 = 10000000
                strRATE_1 = "15"
                strSLAB_2 = 100000000
                strRATE_2 = "15"
            Case Is >= "2015-2016"
                strSLAB_1 = 10000000
                strRATE_1 = "12"
                strSLAB_2 = 100000000
                strRATE_2 = "15"
            ' Catches 2012-2013, 2013-2014 and 2014-2015, because 2015-2016 and later matched
            ' above. The inner test separates 2012-2013 from the later two years.
            Case Is >= "2012-2013"
                If strFormFY >= "2013-2014" Then
                    strSLAB_1 = 10000000
                    strRATE_1 = "10"
                    strSLAB_2 = 10000000
                    strRATE_2 = "5"
                Else
                    strSLAB_1 = 1000000
                    strRATE_1 = "0"
                    strSLAB_2 = 10000000
                    strRATE_2 = "5"
                End If
            ' From here on, labels must match exactly. A label older than 2008-2009, or one in
            ' another format that sorts lower, leaves every slab at 0 and every rate empty.
            Case "2011-2012"
                strSLAB_1 = 1000000
                strRATE_1 = "0"
                strSLAB_2 = 10000000
                strRATE_2 = "5"
            Case "2010-2011"
                strSLAB_1 = 1000000
                strRATE_1 = "0"
                strSLAB_2 = 10000000
                strRATE_2 = "7.5"
            Case "2009-2010"
                strSLAB_1 = 1000000
                strRATE_1 = "0"
                strSLAB_2 = 10000000
                strRATE_2 = "10"
            Case "2008-2009"
                strSLAB_1 = 1000000
                strRATE_1 = "10"
                strSLAB_2 = 10000000
                strRATE_2 = "10"
        End Select
        ' Income at or below the first slab skips all surcharge logic. The Double income is
        ' compared against the Long slab.
        If dblReturnedIncome > strSLAB_1 Then

            ' This is the base surcharge at the first rate. The branches below replace it when a
            ' higher slab is crossed, or lower it when relief is smaller.
            dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_1) / 100)
            ' The second dispatch looks only at the last four characters, so "2020-2021" becomes
            ' "2021". Cases mix plain years with full labels: "2009-2010" gives "2010", which
            ' sorts below "2010-2011" because it is a prefix, so it falls to the ">= 2006-2007"
            ' case.
            Select Case Right(strFormFY, 4)
                ' Catches labels ending in 2020 or later, that is, 2019-2020 onward. The slabs are
                ' tested from the highest down.
                Case Is >= "2020"
                    If blnIsAMT = True And strFormFY >= "2023-2024" Then
                        'PCOLIVE-1214-ENDS
                        If dblReturnedIncome > strSLAB_3 Then
                            dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_3) / 100)
                            ' dblRateAmt is the tax on exactly the threshold income. Multiplying
                            ' it by the rate of the slab below gives the surcharge already due at
                            ' that threshold.
                            dblRateAmt = CalculateTaxNewTaxRegime(strFormFY, strCategory, strSLAB_3)
                            dblSCAmt = dblRateAmt * (Val(strRATE_2) / 100)
                            ' Adding the excess and subtracting 30% of it means the relief figure
                            ' equals the threshold surcharge plus 70% of the income above the
                            ' threshold.
                            dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_3)) - (dblReturnedIncome - strSLAB_3) * 0.3
                            If dblSC < dblReturnedAmt Then
                                dblReturnedAmt = dblSC
                            End If
                        Else
                            If dblReturnedIncome > strSLAB_2 Then
                                dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_2) / 100)
                                dblRateAmt = CalculateTaxNewTaxRegime(strFormFY, strCategory, strSLAB_2)
                                dblSCAmt = dblRateAmt * (Val(strRATE_1) / 100)
                                dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_2)) - (dblReturnedIncome - strSLAB_2) * 0.3
                                If dblSC < dblReturnedAmt Then
                                    dblReturnedAmt = dblSC
                                End If
                            Else
                                dblSC = (dblReturnedIncome - strSLAB_1) - (dblReturnedIncome - strSLAB_1) * 0.3
                                If dblSC < dblReturnedAmt Then
                                    dblReturnedAmt = dblSC
                                End If
                            End If
                        End If
                    Else
                        'PCOLIVE-1214-ENDS
                        If dblReturnedIncome > strSLAB_4 Then
                            dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_4) / 100)
                            ' CalculateTax is called with the same category, so the threshold tax
                            ' uses that category's exemption limit.
                            dblRateAmt = CalculateTax(strFormFY, strCategory, strSLAB_4)
                            dblSCAmt = dblRateAmt * (Val(strRATE_3) / 100)
                            dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_4)) - (dblReturnedIncome - strSLAB_4) * 0.3
                            If dblSC < dblReturnedAmt Then
                                dblReturnedAmt = dblSC
                            End If
                        Else
                            If dblReturnedIncome > strSLAB_3 Then
                                dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_3) / 100)
                                dblRateAmt = CalculateTax(strFormFY, strCategory, strSLAB_3)
                                dblSCAmt = dblRateAmt * (Val(strRATE_2) / 100)
                                dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_3)) - (dblReturnedIncome - strSLAB_3) * 0.3
                                If dblSC < dblReturnedAmt Then
                                    dblReturnedAmt = dblSC
                                End If
                            Else
                                ' Example for FY 2020-2021, general category, income 10,100,000
                                ' with tax 2,842,500. The full surcharge is 15%, or 426,375. The
                                ' tax at 10,000,000 is 2,812,500; 10% of that is 281,250, plus
                                ' 70,000 (70% of the 100,000 excess), giving 351,250. 351,250 is
                                ' returned.
                                If dblReturnedIncome > strSLAB_2 Then
                                    dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_2) / 100)
                                    dblRateAmt = CalculateTax(strFormFY, strCategory, strSLAB_2)
                                    dblSCAmt = dblRateAmt * (Val(strRATE_1) / 100)
                                    dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_2)) - (dblReturnedIncome - strSLAB_2) * 0.3
                                    If dblSC < dblReturnedAmt Then
                                        dblReturnedAmt = dblSC
                                    End If
                                Else
                                    ' Between the first and second slab there is no lower
                                    ' surcharge to carry. For FY 2020-2021, an income of 5,100,000
                                    ' and tax of 1,342,500, the full 10% is 134,250 against 70% of
                                    ' 100,000 = 70,000, so 70,000 is returned.
                                    dblSC = (dblReturnedIncome - strSLAB_1) - (dblReturnedIncome - strSLAB_1) * 0.3
                                    If dblSC < dblReturnedAmt Then
                                        dblReturnedAmt = dblSC
                                    End If
                                End If
                            End If
                        End If
                    End If
                ' Labels ending in 2018 or 2019, meaning FY 2017-2018 and 2018-2019, use only the
                ' two slabs set above.
                Case Is >= "2018"
                    If dblReturnedIncome > strSLAB_2 Then
                        dblReturnedAmt = dblTaxAfterRebate * (Val(strRATE_2) / 100)
                        dblRateAmt = CalculateTax(strFormFY, strCategory, strSLAB_2)
                        dblSCAmt = dblRateAmt * (Val(strRATE_1) / 100)
                        dblSC = (dblSCAmt + (dblReturnedIncome - strSLAB_2)) - (dblReturnedIncome - strSLAB_2) * 0.3
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    Else
                        dblSC = (dblReturnedIncome - strSLAB_1) - (dblReturnedIncome - strSLAB_1) * 0.3
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
                ' Catches only "2017", meaning FY 2016-2017. Relief is 70% of the income above
                ' 10,000,000 once the income reaches 10,000,010, with no upper limit and no
                ' threshold-tax term.
                Case Is >= "2017"
                    If dblReturnedIncome >= 10000010 Then
                        dblSC = (dblReturnedIncome - 10000000) * 0.7
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
                ' FY 2015-2016 applies the same 70% relief only up to an upper income that depends
                ' on category S, O or any other code. Above that limit the full surcharge stands.
                Case Is >= "2016"
                    Dim dblOtherVar As Double
                    If strCategory = "S" Then
                        dblOtherVar = 10509640
                    ElseIf strCategory = "O" Then
                        dblOtherVar = 10506020
                    Else
                        dblOtherVar = 10510550
                    End If
                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= dblOtherVar Then
                        dblSC = (dblReturnedIncome - 10000000) * 0.7
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
                Case Is >= "2015"
                    Dim dblOtherVar As Double
                    If strCategory = "S" Then
                        dblOtherVar = 10421640
                    ElseIf strCategory = "O" Then
                        dblOtherVar = 10417910
                    Else
                        dblOtherVar = 10421640
                    End If
                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= dblOtherVar Then
                        dblSC = (dblReturnedIncome - 10000000) * 0.7
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
                ' "2014" also receives FY 2013-2014, since its last four characters are "2014". It
                ' uses its own per-category upper limits.
                Case Is >= "2014"
                    Dim dblOtherVar As Double
                    If strCategory = "S" Then
                        dblOtherVar = 10421640
                    ElseIf strCategory = "O" Then
                        dblOtherVar = 10417910
                    Else
                        dblOtherVar = 10422380
                    End If
                    If dblReturnedIncome >= 10000010 And dblReturnedIncome <= dblOtherVar Then
                        dblSC = (dblReturnedIncome - 10000000) * 0.7
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
                ' Labels ending in 2011, 2012 or 2013 all sort at or above "2010-2011", so FY
                ' 2010-2011 through 2012-2013 return no surcharge even when a rate was set above.
                Case Is >= "2010-2011"
                    dblReturnedAmt = 0
                ' Reached by FY 2008-2009 and 2009-2010. Relief is 70% of the income above
                ' 1,000,000, applied only between 1,000,010 and 1,037,310.
                Case Is >= "2006-2007"
                    If dblReturnedIncome >= 1000010 And dblReturnedIncome <= 1037310 Then
                        dblSC = (dblReturnedIncome - 1000000) * 0.7
                        If dblSC < dblReturnedAmt Then
                            dblReturnedAmt = dblSC
                        End If
                    End If
            End Select
        Else
            'No surcharge applicable
            dblReturnedAmt = 0
        End If
        ' Returning here skips L0, so the normal path never reaches the error exit.
        Return dblReturnedAmt
L0:
        Exit Function
' Resume L0 leaves without assigning a result, so the caller receives 0.
L1:
        MsgBox("Error at CalcIndividualSC : " & Err.Description)
        Resume L0
    End Function
    ''' <summary>
    ''' Returns old-regime slab tax in three bands. RATE_3 applies from SLAB_3 to SLAB_4, RATE_4
    ''' from SLAB_4 to SLAB_5, and RATE_5 above SLAB_5. Category codes W, S and O change the lower
    ''' limits; any other code uses the general values. No cess or surcharge is added to the
    ''' returned amount.
    ''' </summary>
    Public Function CalculateTax(strFormFY As String, strCategory As String, dblTaxableIncome As Double) As Double

        ' Any runtime error skips the failing statement and carries on, so a failure yields
        ' whatever dblRateAmt already held, starting at 0.
        On Error Resume Next
        Dim strSLAB_5 As Long, strSLAB_4 As Long, strSLAB_3 As Long, strSLAB_2 As Long, strSLAB_1 As Long, strCESS As String, SC20000000 As Long, SC50000000 As Long, strSC As String
        Dim dblTax As Double, dblMarginamt_4 As Double, dblMarginamt_3 As Double, dblMarginamt_2 As Double, dblRateAmt_5 As Double, dblRateAmt_4 As Double, dblRateamt_3 As Double, dblRateAmt_2 As Double, dblTaxincome As Double, dblRateAmt As Double
        Dim strRATE_5 As Double, strRATE_4 As Double, strRATE_3 As Double, strRATE_2 As Double, intAVTCon As Integer, blnIsAVT As Integer
        intAVTCon = -(blnIsAVT = True)
        ' FY labels are compared lexically, as in CalcIndividualSC. A label matching no case
        ' leaves slabs and rates at 0, which makes the result 0.
        Select Case strFormFY
            Case Is >= "2017-2018"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 1000000
                strRATE_5 = 0.3
                strSLAB_4 = 500000
                strRATE_4 = 0.2
                strSLAB_3 = 250000 'For general (all other than woman & senior citizen)

                ' For category O, strSLAB_3 and strSLAB_4 are both 500,000, so the lowest band has
                ' zero width and the 5% rate never applies.
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(250000)
                    Case "S"
                        strSLAB_3 = Int(300000)
                        strSLAB_4 = 500000
                    Case "O"
                        strSLAB_3 = Int(500000)
                        strSLAB_4 = 500000
                End Select
                strRATE_3 = 0.05
                strSLAB_2 = 5000000
                strCESS = 10
                SC20000000 = 10000000
                strSC = 15

            Case Is >= "2014-2015"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 1000000
                strRATE_5 = 0.3
                strSLAB_4 = 500000
                strRATE_4 = 0.2
                strSLAB_3 = 250000 'For general (all other than woman & senior citizen)

                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(250000)
                    Case "S"
                        strSLAB_3 = Int(300000)
                        strSLAB_4 = 500000
                    Case "O"
                        strSLAB_3 = Int(500000)
                        strSLAB_4 = 500000
                End Select
                ' Covers 2014-2015 up to 2016-2017, where the lowest band is taxed at 10% rather
                ' than 5%.
                strRATE_3 = 0.1
                strSLAB_2 = 10000000
                strCESS = 10
                SC20000000 = 10000000
                strSC = 5
            Case Is >= "2012-2013"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 1000000
                strRATE_5 = 0.3
                strSLAB_4 = 500000
                strRATE_4 = 0.2
                strSLAB_3 = 200000 'general
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(200000)
                    Case "S"
                        strSLAB_3 = Int(250000)
                        strSLAB_4 = 500000
                    Case "O"
                        strSLAB_3 = Int(500000)
                        strSLAB_4 = 500000
                End Select
                strRATE_3 = 0.1
                If strFormFY >= "2013-2014" Then
                    strSLAB_2 = 10000000
                    strCESS = 10
                    SC20000000 = 10000000
                    strSC = 5
                Else
                    strSLAB_2 = 1000000
                    strCESS = 0
                    SC20000000 = 10000000
                    strSC = 5
                End If
            Case "2011-2012"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 800000
                strRATE_5 = 0.3
                strSLAB_4 = 500000
                strRATE_4 = 0.2
                strSLAB_3 = 180000 'general
                ' From FY 2011-2012 back, there is no O case, so category O falls back to the
                ' general limit for that year.
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(190000)
                    Case "S"
                        strSLAB_3 = Int(240000)
                        strSLAB_4 = 500000
                End Select
                strRATE_3 = 0.1
                strSLAB_2 = 1000000
                strCESS = 0
                SC20000000 = 10000000
                strSC = 5
            Case "2010-2011"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 800000
                strRATE_5 = 0.3
                strSLAB_4 = 500000
                strRATE_4 = 0.2
                strSLAB_3 = 160000 'general
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(190000)
                    Case "S"
                        strSLAB_3 = Int(240000)
                        strSLAB_4 = 500000
                End Select
                strRATE_3 = 0.1
                strSLAB_2 = 1000000
                strCESS = 0
                SC20000000 = 10000000
                strSC = 7.5
            Case "2009-2010"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 500000
                strRATE_5 = 0.3
                strSLAB_4 = 300000
                strRATE_4 = 0.2
                strSLAB_3 = 160000 'general
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(190000)
                    Case "S"
                        strSLAB_3 = Int(240000)
                        strSLAB_4 = 300000
                End Select
                strRATE_3 = 0.1
                strSLAB_2 = 1000000
                strCESS = 0
                SC20000000 = 10000000
                strSC = 10
            Case "2008-2009"
                'load all constant values applicable on the income tax formation for all the FY'S
                strSLAB_5 = 500000
                strRATE_5 = 0.3
                strSLAB_4 = 300000
                strRATE_4 = 0.2
                strSLAB_3 = 150000 'general
                Select Case strCategory
                    Case "W"
                        strSLAB_3 = Int(180000)
                    Case "S"
                        strSLAB_3 = Int(225000)
                        strSLAB_4 = 300000
                End Select
                strRATE_3 = 0.1
                strSLAB_2 = 1000000
                strCESS = 10
                SC20000000 = 10000000
                strSC = 10
        End Select
        dblTaxincome = dblTaxableIncome
        ' Example for FY 2020-2021, general category, income 1,200,000: 200,000 × 0.3 + 500,000 ×
        ' 0.2 + 250,000 × 0.05 = 172,500. The same income under category O gives 60,000 + 100,000
        ' + 0 = 160,000.
        If dblTaxincome > strSLAB_5 Then
            dblRateAmt = (((dblTaxincome - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3)
        Else
            If dblTaxincome > strSLAB_4 Then
                dblRateAmt = ((dblTaxincome - strSLAB_4) * strRATE_4) + ((strSLAB_4 - strSLAB_3) * strRATE_3)
            Else
                ' Income at or below strSLAB_3 leaves dblRateAmt at 0.
                If dblTaxincome > strSLAB_3 Then
                    dblRateAmt = ((dblTaxincome - strSLAB_3) * strRATE_3)
                End If
            End If
        End If

        Return dblRateAmt

    End Function
    ''' <summary>
    ''' Returns new-regime slab tax. The category argument does not affect the result. Each table
    ''' taxes every band from SLAB_1 upward at its own rate, and income at or below SLAB_1 returns
    ''' 0.
    ''' </summary>
    Public Function CalculateTaxNewTaxRegime(strFormFY As String, strCategory As String, dblTaxableIncome As Double) As Double
        On Error Resume Next
        Dim intAVTCon As Integer, blnIsAVT As Integer, dblRateAmt As Double
        Dim strSLAB_6 As Long, strSLAB_5 As Long, strSLAB_4 As Long, strSLAB_3 As Long, strSLAB_2 As Long, strSLAB_1 As Long, strCESS As String, SC20000000 As Long, SC50000000 As Long, strSC As String
        Dim dblTax As Double, dblTaxincome As Double
        Dim strRATE_6 As Double, strRATE_5 As Double, strRATE_4 As Double, strRATE_3 As Double, strRATE_2 As Double, strRATE_1 As Double
        intAVTCon = -(blnIsAVT = True)

        'PCOLIVE-1408-added to incorporate when the tax regime was not available 
        If strFormFY >= "2025-2026" Then
            ' FY 2025-2026 and later use six bands in 400,000 steps from 400,000 to 2,400,000, at
            ' 5% to 30%.
            SC50000000 = 5000000
            strCESS = 10
            SC20000000 = 10000000
            strSC = 15

            dblTaxincome = dblTaxableIncome
            strSLAB_1 = 400000
            strRATE_1 = 0.05
            strSLAB_2 = 800000
            strRATE_2 = 0.1
            strSLAB_3 = 1200000
            strRATE_3 = 0.15
            strSLAB_4 = 1600000
            strRATE_4 = 0.2
            strSLAB_5 = 2000000
            strRATE_5 = 0.25
            strSLAB_6 = 2400000
            strRATE_6 = 0.3
            ' Example for income 2,500,000: 100,000 × 0.3 + 400,000 × (0.25 + 0.2 + 0.15 + 0.1 +
            ' 0.05) = 30,000 + 300,000 = 330,000.
            If dblTaxincome > strSLAB_6 Then
                dblRateAmt = (((dblTaxincome - strSLAB_6) * strRATE_6) + ((strSLAB_6 - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_5 Then
                dblRateAmt = (((dblTaxincome - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_4 Then
                dblRateAmt = (((dblTaxincome - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_3 Then
                dblRateAmt = ((dblTaxincome - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_2 Then
                dblRateAmt = ((dblTaxincome - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_1 Then
                dblRateAmt = ((dblTaxincome - strSLAB_1) * strRATE_1)
            End If

            'PCOLIVE-1214-added for slabs shifted
        ElseIf strFormFY >= "2024-2025" Then
            'Surcharge amount when total inccome exceeds 5 cr
            SC50000000 = 5000000
            strCESS = 10
            SC20000000 = 10000000
            strSC = 15

            ' FY 2024-2025 uses five bands at 300,000 / 700,000 / 1,000,000 / 1,200,000 /
            ' 1,500,000. Income 1,600,000 gives 30,000 + 60,000 + 30,000 + 30,000 + 20,000 =
            ' 170,000.
            dblTaxincome = dblTaxableIncome
            strSLAB_1 = 300000
            strRATE_1 = 0.05
            strSLAB_2 = 700000
            strRATE_2 = 0.1
            strSLAB_3 = 1000000
            strRATE_3 = 0.15
            strSLAB_4 = 1200000
            strRATE_4 = 0.2
            strSLAB_5 = 1500000
            strRATE_5 = 0.3
            If dblTaxincome > strSLAB_5 Then
                dblRateAmt = (((dblTaxincome - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_4 Then
                dblRateAmt = (((dblTaxincome - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_3 Then
                dblRateAmt = ((dblTaxincome - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_2 Then
                dblRateAmt = ((dblTaxincome - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_1 Then
                dblRateAmt = ((dblTaxincome - strSLAB_1) * strRATE_1)
            End If
            'PCOLIVE-1008-commented and added to change the tax slabs as per the latest budget 2023
        ElseIf strFormFY >= "2023-2024" Then
            'Surcharge amount when total inccome exceeds 5 cr
            SC50000000 = 5000000
            strCESS = 10
            SC20000000 = 10000000
            strSC = 15

            ' FY 2023-2024 uses five bands, with a 300,000 gap between each of the first four
            ' limits.
            dblTaxincome = dblTaxableIncome
            strSLAB_1 = 300000
            strRATE_1 = 0.05
            strSLAB_2 = 600000
            strRATE_2 = 0.1
            strSLAB_3 = 900000
            strRATE_3 = 0.15
            strSLAB_4 = 1200000
            strRATE_4 = 0.2
            strSLAB_5 = 1500000
            strRATE_5 = 0.3
            If dblTaxincome > strSLAB_5 Then
                dblRateAmt = (((dblTaxincome - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_4 Then
                dblRateAmt = (((dblTaxincome - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_3 Then
                dblRateAmt = ((dblTaxincome - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_2 Then
                dblRateAmt = ((dblTaxincome - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_1 Then
                dblRateAmt = ((dblTaxincome - strSLAB_1) * strRATE_1)
            End If
        Else
            'Surcharge amount when total inccome exceeds 5 cr
            SC50000000 = 5000000
            strCESS = 10
            SC20000000 = 10000000
            strSC = 15

            ' Any label sorting below "2023-2024" uses six bands in 250,000 steps up to 1,500,000.
            dblTaxincome = dblTaxableIncome
            strSLAB_1 = 250000
            strRATE_1 = 0.05
            strSLAB_2 = 500000
            strRATE_2 = 0.1
            strSLAB_3 = 750000
            strRATE_3 = 0.15
            strSLAB_4 = 1000000
            strRATE_4 = 0.2
            strSLAB_5 = 1250000
            strRATE_5 = 0.25
            strSLAB_6 = 1500000
            strRATE_6 = 0.3
            If dblTaxincome > strSLAB_6 Then
                dblRateAmt = (((dblTaxincome - strSLAB_6) * strRATE_6) + ((strSLAB_6 - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_5 Then
                dblRateAmt = (((dblTaxincome - strSLAB_5) * strRATE_5) + ((strSLAB_5 - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_4 Then
                dblRateAmt = (((dblTaxincome - strSLAB_4) * strRATE_4) + (strSLAB_4 - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_3 Then
                dblRateAmt = ((dblTaxincome - strSLAB_3) * strRATE_3) + ((strSLAB_3 - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_2 Then
                dblRateAmt = ((dblTaxincome - strSLAB_2) * strRATE_2) + ((strSLAB_2 - strSLAB_1) * strRATE_1)
            ElseIf dblTaxincome > strSLAB_1 Then
                dblRateAmt = ((dblTaxincome - strSLAB_1) * strRATE_1)
            End If
        End If

        Return dblRateAmt

    End Function
    ''' <summary>
    ''' Rounds to the nearest multiple of ten, with a remainder of 5 or more rounding up: 1235 gives
    ''' 1240 and 1234.4 gives 1230. CInt rounds a .5 fraction to the even integer, so 1234.5 has
    ''' remainder 4 and gives 1230.
    ''' </summary>
    Public Function RoundNumberToNearest10(dblNumber As Double) As Double
        ' Int rounds toward negative infinity, so the remainder lies between 0 and 10 even for
        ' negatives. For -3, Int(-0.3) is -1, the remainder is 7, and the result is 0. A remainder
        ' above 9.5 becomes 10 and rounds up.
        Dim intRemainder As Integer = CInt(dblNumber - Int(dblNumber / 10) * 10)
        If intRemainder >= 5 And intRemainder <> 0 Then
            Return (Int(dblNumber / 10) + 1) * 10
        Else
            Return Int(dblNumber / 10) * 10
        End If
    End Function
    ''' <summary>
    ''' Reports whether a table named strTableName exists for the active connection. It returns True
    ''' only when the catalog query returns a row, and False when no row is found or an error
    ''' occurs.
    ''' </summary>
    Public Function CheckTableExist(strTableName As String) As Boolean
        On Error GoTo L1
        Dim strSQL As String, strMySQL As String
        Dim cmSqlTable As SqlClient.SqlCommand, drSqlTable As SqlClient.SqlDataReader
        Dim cmMySqlTable As MySqlCommand, drMySqlTable As MySqlDataReader
        ' The module-level blnIsMySql flag chooses between the SQL Server connection cnTPTDS and
        ' the MySQL connection cnTPTDSMySql. CheckDatabaseConnection is called before either
        ' connection is used.
        If blnIsMySql = False Then
            CheckDatabaseConnection()
            ' sys.Tables lists tables in the current database of any schema, so a match in any
            ' schema counts.
            strSQL = "Select * from sys.Tables where name = @TableName"
            cmSqlTable = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            ' A Nothing table name is sent as an empty string, so the parameter always carries a
            ' value.
            cmSqlTable.Parameters.AddWithValue("@TableName", If(strTableName, ""))
            drSqlTable = cmSqlTable.ExecuteReader()
            ' Only the presence of a row matters. The reader is closed before leaving because the
            ' connection is shared, and an open reader blocks further commands on it unless
            ' multiple active result sets are enabled.
            If drSqlTable.HasRows = True Then
                cmSqlTable = Nothing
                CheckTableExist = True
                drSqlTable.Close()
                Exit Function
            Else
                drSqlTable.Close()
            End If
            cmSqlTable = Nothing
        Else
            'MySQL Code
            CheckDatabaseConnection()
            ' MySQL's information_schema covers every schema, so the query is narrowed to the
            ' configured database name in strMySQLDBname.
            strMySQL = "Select * From information_schema.tables Where table_schema = @SchemaName AND table_name = @TableName"
            cmMySqlTable = New MySqlCommand(strMySQL, cnTPTDSMySql)
            cmMySqlTable.Parameters.AddWithValue("@SchemaName", If(strMySQLDBname, ""))
            cmMySqlTable.Parameters.AddWithValue("@TableName", If(strTableName, ""))
            drMySqlTable = cmMySqlTable.ExecuteReader()
            If drMySqlTable.HasRows = True Then
                cmMySqlTable = Nothing
                CheckTableExist = True
                drMySqlTable.Close()
                Exit Function
            Else
                drMySqlTable.Close()
            End If
            cmMySqlTable = Nothing
        End If
' Reached both by falling through when no row was found and by Resume from the error handler.
' Either way the result is False.
L0:
        CheckTableExist = False
        Exit Function
L1:
        MsgBox("Error at Module GalreRen_TDS : CheckTableExist " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Function

End Module
