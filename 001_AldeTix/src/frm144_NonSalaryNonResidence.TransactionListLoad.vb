' Loads the non-resident TDS transaction grid of this form from a table named for the tax year,
' and narrows the rows by the challan, section, quarter, PAN-flag, branch and deductee-code combo
' boxes. LoadAllTransaction walks a fixed tree of If and Select Case tests and assigns one
' complete SELECT text at each leaf. It may append a payment-date range, then orders by ID, runs
' the text through GetTable and binds the DataTable to sprTransDetails_Sheet1. The shared
' blnIsMySql flag chooses the identifier quoting, the null function and the date conversion, and
' EscapeSqlText reads it to decide whether backslashes are doubled. Branch and section texts reach
' the SQL only through FilterText copies made by EscapeSqlText. Column visibility and
' CalculateTDSAndChallanTotal follow the binding.
Imports System.Data.OleDb
Imports Microsoft.Web.WebView2.WinForms
Imports Microsoft.Web.WebView2.Core
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.UnitTypes
Imports MySql.Data.MySqlClient
Imports TPITTDSTools
Imports FarPoint.Win.Spread
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sprTransDetails_Sheet1 from the database for the current filter choices. Passing
    ''' blnPeriod as True adds an inclusive PaymentDate range from mskPeriodFrom and mskPeriodTo;
    ''' the default False loads every date. Each leaf of the branch tree holds a complete SELECT
    ''' with its own WHERE, and that WHERE always starts with AssesseeNo plus a ReturnType
    ''' condition. Anything appended afterwards can therefore begin with And. The grid is emptied
    ''' before the query is built, and the new result, its column widths, the column visibility and
    ''' the totals follow in that order.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)
        ' Shared column list for every leaf query. Its order fixes the grid column indices that
        ' the visibility code at the end switches by number, so inserting or removing a field
        ' shifts every later index and breaks those settings.
        Dim strSelectFields As String
        Dim i As Integer
        ' Receives the tax-year table name with engine-specific quoting; every leaf reuses it
        ' unchanged.
        Dim strTableName As String
        ' The empty instance created here is replaced by the table GetTable returns before
        ' anything is bound to the grid.
        Dim dtTransaction As New DataTable
        ' Each leaf assigns this text outright instead of appending to it, so at most one
        ' assignment takes effect. If no leaf runs, the text stays empty until the date and ORDER
        ' BY fragments are appended.
        Dim strSQL As String
        ' Quote-safe copies of the branch and section texts used in the queries below
        Dim cboBranch As New FilterText(EscapeSqlText(Me.cboBranch.Text))
        ' These locals have the same names as the form's cboBranch and cboSection controls, so
        ' they shadow the controls for the rest of the method. Every later cboBranch.Text and
        ' cboSection.Text reads the escaped copy held by FilterText, not the control. Escaping
        ' leaves All and blank unchanged, so the filter tests still work. A branch typed as O'Neil
        ' Road reaches the SQL as O''Neil Road, which the database reads back as the typed text.
        Dim cboSection As New FilterText(EscapeSqlText(Me.cboSection.Text))

        ' An Original return selects a literal empty string at position 1 instead of UpdationMode,
        ' and at position 37 instead of Pancounter. Every other position is the same in the two
        ' lists, so the query returns the same 50 columns either way and the fixed visibility
        ' indices below stay valid for both return types.
        If cboReturnType.Text = "Original" Then
            ' Positions 22, 23, 28 to 34, 39 and the last position, 49, are empty-string
            ' placeholders in both lists. Position 35 is DeducteeRecNo, which Original returns
            ' hide later, and 36 is PANFlag, which stays visible.
            strSelectFields = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,RateAsPer,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',NatureOfRemittance,AckNo15CA,GrossingUp,Country,'','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,'',Branch ,EmailID,ContactNo,Address,TIN,AmtSec194N,AmtSec194NF20L,TDSYesNo,TaxOptOut115BAC,''"
        Else
            ' Any return type other than Original reads the stored UpdationMode and Pancounter
            ' into positions 1 and 37, and both columns are made visible after binding.
            strSelectFields = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,RateAsPer,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',NatureOfRemittance,AckNo15CA,GrossingUp,Country,'','','','','','','',DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch ,EmailID,ContactNo,Address,TIN,AmtSec194N,AmtSec194NF20L,TDSYesNo,TaxOptOut115BAC,''"
        End If
        strSQL = ""
        ' The table name ends with the shared strTaxYear, so each tax year reads its own table. A
        ' strTaxYear of 2024 would give TDSForm144_NonResidentTDSTransaction_2024, wrapped in the
        ' quoting chosen below.
        If blnIsMySql = False Then
            ' Square brackets quote the name when the engine is not MySQL.
            strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            ' MySQL quotes identifiers with backticks, so the same name is wrapped differently
            ' there and the two forms cannot be swapped.
            strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If
        ' Both checks run before the grid is reset and before any SQL is built or executed, so
        ' their effects are in place when GetTable later reads the table.
        CheckDatabaseConnection()
        CheckNonResidentTDSTable("")
        ' Dropping RowCount to zero discards every previous row and cell value. The single blank
        ' row set next stays only until RowCount is set from the query result.
        sprTransDetails_Sheet1.RowCount = 0
        sprTransDetails_Sheet1.RowCount = 1

        ' First split, on the challan combo. SelectedIndex 0, or -1 when nothing is selected,
        ' means no challan restriction, so no query in this half mentions TagedChallanID.
        ' SelectedIndex 1 and higher are handled by the Else half further down.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            ' Tested against the escaped local copy. Blank or All means every TDSSection, so this
            ' subtree adds no section condition; any other text is matched exactly in the Else
            ' subtree.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' Blank or All leaves out the Quarter condition; any other text is compared as a
                ' quoted literal in the Else part.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' The PAN-flag combo picks one of three condition shapes: none for All or
                    ' blank, an exact match for Y or N, or the Blank case, which matches NULL or
                    ' empty values. Text other than All, blank, Y, N and Blank matches no Case, so
                    ' strSQL keeps its empty starting value.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            ' Tested against the escaped local copy. Blank or All omits the Branch
                            ' condition; any other value is matched exactly as a quoted literal.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' DeducteeCode is filtered by the combo's position, not its text.
                                ' SelectedIndex 0 and -1 apply no code filter, while index 2 adds
                                ' DeducteeCode=2. The combo's item order therefore has to line up
                                ' with the stored numeric codes.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Only the deductee code narrows this query. For assessee 15
                                    ' and code 1 on an Original return, it reads Where
                                    ' AssesseeNo=15 And ReturnType='Original' And DeducteeCode=1.
                                    ' AssesseeNo is written without quotes, so lblAssesseeNo.Text
                                    ' must hold a number.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    ' This is the broadest query of the tree: every row for this
                                    ' assessee and return type, whatever its challan, section,
                                    ' quarter, PAN flag, branch or code.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Branch is compared as a quoted literal built from the
                                    ' escaped copy, so a branch such as O'Neil Road still forms a
                                    ' valid literal. The branch and code filters both apply here.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch ='" & cboBranch.Text & "' "
                                Else
                                    ' Only the branch narrows the assessee's rows; no code, PAN,
                                    ' quarter or section condition applies.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "

                                End If

                            End If
                        ' Y and N go straight into the literal, producing PANFlag ='Y' or PANFlag
                        ' ='N'. No null function is needed because a NULL PANFlag never equals
                        ' either value, so these queries have the same text on both engines.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' PAN flag and code together: for flag N and code 2, the tail
                                    ' is And PANFlag ='N' And DeducteeCode = 2. Rows with flag Y,
                                    ' or with a NULL or empty flag, are excluded.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Every row with the chosen flag, across all branches and
                                    ' codes.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' The conditions here come in the order PANFlag, Branch,
                                    ' DeducteeCode, while other leaves order them differently.
                                    ' That changes nothing, because every condition is joined with
                                    ' And.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Exact PAN flag within one branch; every deductee code
                                    ' passes.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If
                        ' Blank matches rows whose PANFlag is NULL or an empty string by first
                        ' replacing NULL with an empty string. The function that does the
                        ' replacing has a different name on each engine: ISNULL when blnIsMySql is
                        ' False and IFNULL on MySQL. That is why each Blank leaf in this half
                        ' keeps two copies of its query.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' With no branch but a chosen code, the non-MySQL text
                                        ' ends And ISNULL(PANFlag,'') ='' And DeducteeCode=3 for
                                        ' code 3. A PANFlag of NULL, or of an empty string,
                                        ' passes; Y or N does not.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL twin of the text above, in which only ISNULL
                                        ' becomes IFNULL. A change to one copy has to be repeated
                                        ' in the other, or the two engines return different rows.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If blnIsMySql = False Then
                                        ' Every row of the assessee and return type whose PAN flag
                                        ' is missing, across all branches and codes.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' "

                                    End If
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' The branch and code filters both apply on top of the
                                        ' empty-PAN test. The extra spaces before And DeducteeCode
                                        ' have no effect on the SQL.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If blnIsMySql = False Then
                                        ' Blank PAN flag restricted to one branch, with no code
                                        ' filter.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "

                                    End If
                                End If

                            End If
                    End Select
                Else
                    ' A specific quarter adds Quarter='<text>' right after AssesseeNo. The
                    ' PAN-flag, branch and code logic below mirrors the quarter-free subtree
                    ' above, case for case.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter and code only. For a quarter text of Q2 and code 1,
                                    ' with the same assessee and return type as before, the WHERE
                                    ' reads AssesseeNo=15 And Quarter='Q2'  And ReturnType
                                    ' ='Original' And DeducteeCode=1. The spaces around the equals
                                    ' signs do not change the comparison.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' All of one quarter's rows for this assessee and return type,
                                    ' with no other restriction.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, branch and code together; the branch literal again
                                    ' comes from the escaped copy, so quotes in a branch name are
                                    ' doubled.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                End If

                            End If
                        ' The same exact Y or N match as in the quarter-free subtree, so no engine
                        ' split is needed here either.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For flag Y, quarter text Q3 and code 2, the tail after the
                                    ' quarter and return-type conditions is And PANFlag ='Y' And
                                    ' DeducteeCode=2.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Four narrowing conditions at once: quarter, exact PAN flag,
                                    ' branch and code. Rows that fail any one of them are left
                                    ' out.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter, PAN flag and branch, for every code.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If
                        ' Quarter plus a missing PAN flag; like every Blank leaf, it exists in an
                        ' ISNULL form and an IFNULL form.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Rows of one quarter and one code whose PAN flag is NULL
                                        ' or empty. A row in that quarter with PANFlag Y is
                                        ' excluded.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If blnIsMySql = False Then
                                        ' The whole quarter, restricted only to rows without a PAN
                                        ' flag.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "

                                    End If

                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Quarter, empty PAN flag, branch and code: the most
                                        ' restrictive Blank leaf in the part with no challan and
                                        ' no section filter.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If

                                Else
                                    If blnIsMySql = False Then
                                        ' Quarter, empty PAN flag and branch, with no code filter.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                    End If

                                End If

                            End If
                    End Select
                End If

            Else
                ' A chosen section adds TDSSection='<escaped text>' to every query in this
                ' subtree. The escaping keeps a section text that contains an apostrophe from
                ' ending the literal early.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section and code only. With a section text of 195 and code
                                    ' 1, the WHERE ends And TDSSection='195' And DeducteeCode=1,
                                    ' after the assessee and return-type conditions.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Every row of one section for this assessee and return type.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, branch and code; both the section and branch
                                    ' literals come from FilterText copies.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' "
                                End If

                            End If
                        ' Exact Y or N match inside one section. NULL flags drop out without any
                        ' null function, so there is no engine split.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, PAN flag and code. For section 195, flag Y and code
                                    ' 2, the tail is And TDSSection='195' And PANFlag ='Y' And
                                    ' DeducteeCode=2.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Every filter except quarter and challan applies here:
                                    ' section, PAN flag, branch and code.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If
                        ' Missing PAN flag inside one section; the engine split returns because
                        ' the null function is needed again.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Section, empty PAN flag and code. The double space
                                        ' before And DeducteeCode is harmless.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If

                                Else
                                    If blnIsMySql = False Then
                                        ' The whole section, limited to rows with a NULL or empty
                                        ' PAN flag.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "

                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "

                                    End If
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Section, empty PAN flag, branch and code together.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If

                                Else
                                    If blnIsMySql = False Then
                                        ' Section, empty PAN flag and branch, across every code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                    End If

                                End If

                            End If
                    End Select
                Else
                    ' Both quarter and section are chosen, so each query in this subtree carries
                    ' Quarter='<text>' followed later by TDSSection='<text>'. There is still no
                    ' challan condition.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section and code. For quarter Q1, section 195 and
                                    ' code 4, the WHERE reads AssesseeNo=15 And Quarter='Q1'  And
                                    ' ReturnType ='Original' And TDSSection='195' And
                                    ' DeducteeCode= 4; the engine ignores the space after the
                                    ' equals sign.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' One section in one quarter, for every PAN flag, branch and
                                    ' code.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, branch and code.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, exact PAN flag and code; the PAN-flag
                                    ' literal is the combo text itself, Y or N.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, PAN flag, branch and code: every filter of
                                    ' the no-challan half at once.
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If
                        ' Quarter and section with a missing PAN flag; both engine forms follow.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Quarter, section, empty PAN flag and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If blnIsMySql = False Then
                                        ' Quarter and section, limited to rows with a NULL or
                                        ' empty PAN flag.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "

                                    End If
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If blnIsMySql = False Then
                                        ' Quarter, section, empty PAN flag, branch and code: the
                                        ' most restrictive Blank leaf of the no-challan half.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If blnIsMySql = False Then
                                        ' Quarter, section, empty PAN flag and branch, across all
                                        ' codes.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "

                                    End If
                                End If

                            End If
                    End Select
                End If

            End If
        Else
            ' Second half: an entry in the challan combo is selected. SelectedIndex 1 picks rows
            ' with TagedChallanID NULL or 0. Any higher index picks rows tagged to one challan,
            ' whose number is looked up in the challan grid. In this half, the section and quarter
            ' are tested before the index-1 check.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' A blank or All quarter means no Quarter condition in the leaves below.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1 matches rows whose TagedChallanID is NULL or 0. That test needs a
                    ' null function, so, unlike in the first half, every leaf under it, including
                    ' All and Y/N, comes in an isnull form and an ifnull form.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan and code only. For code 1, the non-MySQL
                                            ' WHERE reads AssesseeNo=15 And
                                            ' isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And DeducteeCode=1. A row with
                                            ' TagedChallanID NULL and a row with 0 both pass; a
                                            ' row tagged 112 does not.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' MySQL form, identical apart from ifnull. Both copies
                                            ' have to be edited together.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' All rows without a challan for this assessee and
                                            ' return type, across sections, quarters, PAN flags,
                                            ' branches and codes.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Rows without a challan in one branch, for one code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Rows without a challan in one branch, for every
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "

                                        End If

                                    End If
                                End If

                            ' Exact Y or N flag combined with the no-challan test. The split here
                            ' exists only because of isnull on TagedChallanID.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, exact PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan and exact PAN flag, across all branches
                                            ' and codes.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, PAN flag, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                End If

                            ' Two null replacements in one query: a NULL TagedChallanID becomes 0
                            ' and a NULL PANFlag becomes an empty string, both through the same
                            ' engine-specific function.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' For code 2 in the non-MySQL form, the query contains
                                            ' isnull(TagedChallanID,0) =0, ISNULL(PANFlag ,'')=''
                                            ' and DeducteeCode =2. Only rows that lack both a
                                            ' challan and a PAN flag are kept.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Rows without a challan and without a PAN flag, in
                                            ' any branch and for any code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, no PAN flag, one branch and one code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, no PAN flag, one branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            ' IfNULL is the same function as IFNULL, because MySQL
                                            ' function names are not case-sensitive.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If

                                End If

                        End Select
                    Else
                        ' Indices above 1 select one challan. Its number comes from
                        ' sprChallan_Sheet1, not from the combo: Val(cboChallanID.Text) - 1 gives
                        ' the row, and column 1 of that row gives the TagedChallanID. With combo
                        ' text 4, row 3 is read, and if that cell holds 112 the condition becomes
                        ' TagedChallanID =112. The challan grid must therefore already hold its
                        ' rows in the same order as the combo's numbering.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' The looked-up challan number is written without quotes,
                                        ' so column 1 of the challan row must hold a number. A
                                        ' plain equality never matches NULL, so no null function
                                        ' is needed, and the All and Y/N leaves need no engine
                                        ' split.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Every row tagged to the chosen challan for this assessee
                                        ' and return type.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan within one branch, for one code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Chosen challan within one branch, for every code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                    End If

                                End If
                            ' Chosen challan with an exact Y or N flag; still one text for both
                            ' engines.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' For challan number 112, flag Y and code 2, the WHERE
                                        ' reads AssesseeNo=15 And TagedChallanID =112 And
                                        ' ReturnType='Original' And PANFlag ='Y' And DeducteeCode=
                                        ' 2.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, PAN flag, branch and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Chosen challan, PAN flag and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If
                            ' Chosen challan with a missing PAN flag; the PAN null function brings
                            ' back the engine split.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, empty PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Rows of the chosen challan whose PAN flag is NULL or
                                            ' empty.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, empty PAN flag, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If

                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, empty PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                        End If
                                    End If

                                End If

                        End Select
                    End If
                Else
                    ' A quarter is chosen inside the challan half: Quarter='<text>' joins the
                    ' challan test in every leaf below. The same index-1 check decides between the
                    ' NULL-or-zero test and a specific challan.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, one quarter, one code. For quarter Q2
                                            ' and code 1, the non-MySQL WHERE reads AssesseeNo=15
                                            ' And  isnull(TagedChallanID,0) =0  And Quarter='Q2'
                                            ' And ReturnType ='Original' And DeducteeCode = 1.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' All rows without a challan in one quarter.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                End If

                            ' Exact PAN flag within a quarter for rows without a challan; the
                            ' split is needed only for the challan null test.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter and PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, PAN flag, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "

                                        End If
                                    End If
                                End If

                            ' Rows in the quarter that lack both a challan and a PAN flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, empty PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter and empty PAN flag, across all
                                            ' branches and codes.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, empty PAN flag, branch and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, empty PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "

                                        End If
                                    End If
                                End If

                        End Select
                    Else
                        ' A specific challan within a quarter: the challan number is looked up in
                        ' sprChallan_Sheet1 exactly as in the quarter-free subtree, and then
                        ' Quarter='<text>' is added.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Take combo text 2, whose challan row 1 holds 87 in
                                        ' column 1, with quarter Q4 and code 3. The WHERE then
                                        ' reads AssesseeNo=15 And TagedChallanID =87 And
                                        ' Quarter='Q4'  And ReturnType ='Original' And
                                        ' DeducteeCode= 3.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Every row of the chosen challan in one quarter.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, branch and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Chosen challan, quarter and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                    End If

                                End If
                            ' Chosen challan, quarter and exact PAN flag; no engine split.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, PAN flag and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, PAN flag, branch and code. The
                                        ' run of spaces before And DeducteeCode is ignored.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'     "
                                    End If

                                End If
                            ' Chosen challan in a quarter, with a missing PAN flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, empty PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter and empty PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, empty PAN flag, branch and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, empty PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "

                                        End If
                                    End If
                                End If

                        End Select
                    End If

                End If

            Else
                ' A section is chosen inside the challan half: TDSSection='<escaped text>' is
                ' added to every leaf below. The quarter test and the index-1 check work as in the
                ' section-free subtree.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1 again selects rows with TagedChallanID NULL or 0, so every leaf
                    ' under it splits by engine.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section and code. For section 195 and
                                            ' code 1, the non-MySQL tail is And
                                            ' isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And TDSSection='195' And
                                            ' DeducteeCode=1.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, within one section.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, section and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "

                                        End If

                                    End If
                                End If

                            ' One section, with an exact PAN flag, for rows without a challan.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section, PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, section and PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section, PAN flag, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, section, PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                End If

                            ' Rows in the section that lack both a challan and a PAN flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section, empty PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, section and empty PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, section, empty PAN flag, branch and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, section, empty PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                        End If
                                    End If

                                End If

                        End Select
                    Else
                        ' A specific challan within a section. The challan lookup is unchanged,
                        ' and TDSSection follows ReturnType in each leaf.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' For challan 112, section 195 and code 2, the WHERE reads
                                        ' AssesseeNo=15 And TagedChallanID =112 And
                                        ' ReturnType='Original' And TDSSection='195' And
                                        ' DeducteeCode=2.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                    Else
                                        ' Every row of the chosen challan in one section.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, section, branch and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        ' Chosen challan, section and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                    End If

                                End If
                            ' Chosen challan, section and exact PAN flag; one text serves both
                            ' engines.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, section, PAN flag and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ANd is read as AND because SQL keywords are not
                                        ' case-sensitive. This leaf applies the challan, section,
                                        ' PAN-flag, branch and code filters.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                    Else
                                        ' Chosen challan, section, PAN flag and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                    End If
                                End If
                            ' Chosen challan in a section, with a missing PAN flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, section, empty PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, section and empty PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, section, empty PAN flag, branch and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, section, empty PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "

                                        End If
                                    End If
                                End If

                        End Select

                    End If
                Else
                    ' Section and quarter are both chosen in the challan half. Every leaf below
                    ' holds the challan test, then Quarter, ReturnType and TDSSection, before the
                    ' PAN, branch and code conditions.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section and code. For quarter
                                            ' Q1, section 195 and code 1, the non-MySQL WHERE is
                                            ' AssesseeNo=15 And isnull(TagedChallanID,0) =0  And
                                            ' Quarter='Q1'  And ReturnType ='Original' And
                                            ' TDSSection='195' And DeducteeCode=1.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter and section.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "

                                        End If
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, branch and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "

                                        End If

                                    End If
                                End If

                            ' Quarter and section, with an exact PAN flag, for rows without a
                            ' challan.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, PAN flag and code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section and PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, PAN flag, branch and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "   "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "   "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, PAN flag and branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "

                                        End If

                                    End If
                                End If

                            ' Rows in the quarter and section that lack both a challan and a PAN
                            ' flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, empty PAN flag and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section and empty PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, empty PAN flag, branch
                                            ' and code: every filter, with both null tests in
                                            ' their non-MySQL form.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' No challan, quarter, section, empty PAN flag and
                                            ' branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                        End If
                                    End If

                                End If

                        End Select
                    Else
                        ' A specific challan with quarter and section: the deepest subtree. Every
                        ' leaf carries TagedChallanID =<looked-up number>, Quarter and TDSSection.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Take combo text 3, whose challan row 2 holds 95, with
                                        ' quarter Q2, section 195 and code 1. The WHERE is then
                                        ' AssesseeNo=15 And TagedChallanID =95 And Quarter='Q2'
                                        ' And ReturnType ='Original' And TDSSection='195' And
                                        ' DeducteeCode=1.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                    Else
                                        ' Every row of the chosen challan in one quarter and one
                                        ' section.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, section, branch and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        ' Chosen challan, quarter, section and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If
                            ' Exact PAN flag within the chosen challan, quarter and section; no
                            ' engine split.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, section, PAN flag and code.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Chosen challan, quarter, section, PAN flag, branch and
                                        ' code: eight conditions counting AssesseeNo and
                                        ' ReturnType.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        ' Chosen challan, quarter, section, PAN flag and branch.
                                        strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                    End If
                                End If
                            ' Missing PAN flag within the chosen challan, quarter and section; the
                            ' null function splits the text by engine.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, section, empty PAN flag and
                                            ' code.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, section and empty PAN flag.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "

                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, section, empty PAN flag,
                                            ' branch and code: a row must meet eight conditions,
                                            ' and the optional date range, to appear.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "

                                        End If
                                    Else
                                        If blnIsMySql = False Then
                                            ' Chosen challan, quarter, section, empty PAN flag and
                                            ' branch.
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                        Else
                                            strSQL = "Select " & strSelectFields & " From " & strTableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(CInt(Val(cboChallanID.Text) - 1), 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "

                                        End If
                                    End If
                                End If

                        End Select

                    End If

                End If

            End If

        End If
        ' The date range is added only when the caller passes True and both masked boxes pass
        ' IsDate. If either does not, loading continues with no date restriction and no message.
        If blnPeriod = True Then
            If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                If blnIsMySql = False Then
                    ' Non-MySQL form: PaymentDate and both bounds go through Convert with style
                    ' 103, which reads dd/mm/yyyy. A range of 01/04/2024 to 30/06/2024 therefore
                    ' keeps a PaymentDate of 15/05/2024 and both end dates themselves. The clause
                    ' opens with And, relying on the WHERE that every leaf writes.
                    strSQL = strSQL & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                Else
                    ' MySQL form: str_to_date converts the stored PaymentDate text and both mask
                    ' texts with one shared format string, and the comparison is inclusive at both
                    ' ends, as in the other form.
                    strSQL = strSQL & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"

                End If
            End If
        End If
        ' Sorting by ID is appended after any date condition because ORDER BY has to close the
        ' statement. It also gives reloads the same row order each time.
        strSQL = strSQL & " Order By ID"
        ' GetTable executes the finished text and returns the rows as a DataTable, which replaces
        ' the empty one created at the start.
        dtTransaction = GetTable(strSQL)
        ' RowCount is sized to the result before binding, replacing the single blank row from the
        ' reset. With zero rows, the grid ends up empty.
        sprTransDetails_Sheet1.RowCount = dtTransaction.Rows.Count
        ' Binding follows the DataTable's column order, which is what lets the fixed column
        ' indices below refer to the fields of strSelectFields.
        sprTransDetails_Sheet1.DataSource = dtTransaction
        ' Each column is sized to its preferred width after binding, so the widths follow the
        ' newly loaded content rather than the earlier rows.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns.Item(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth
        Next
        ' Visibility is switched by fixed index. Index 1 is UpdationMode or its placeholder; 22,
        ' 23 and 28 to 34 are placeholders; 35 is DeducteeRecNo; and 37 is Pancounter or its
        ' placeholder.
        If cboReturnType.Text = "Original" Then
            ' Original returns carry an empty position 1, so the UpdationMode combo is hidden
            ' along with that column.
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns(1).Visible = False
            ' Columns 22 and 23 stay hidden for every return type, because both select lists fill
            ' them with empty strings.
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            ' For Original returns, the placeholder columns 28 to 34, DeducteeRecNo at 35 and the
            ' empty column 37 are all hidden.
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
            sprTransDetails_Sheet1.Columns(30).Visible = False
            sprTransDetails_Sheet1.Columns(31).Visible = False
            sprTransDetails_Sheet1.Columns(32).Visible = False
            sprTransDetails_Sheet1.Columns(33).Visible = False
            sprTransDetails_Sheet1.Columns(34).Visible = False
            sprTransDetails_Sheet1.Columns(35).Visible = False
            sprTransDetails_Sheet1.Columns(37).Visible = False
        Else
            ' Other return types show the UpdationMode combo together with the UpdationMode column
            ' at index 1.
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            ' Columns 28 to 34 are shown for non-Original returns, although the query fills them
            ' with empty strings in both modes.
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
            sprTransDetails_Sheet1.Columns(30).Visible = True
            sprTransDetails_Sheet1.Columns(31).Visible = True
            sprTransDetails_Sheet1.Columns(32).Visible = True
            sprTransDetails_Sheet1.Columns(33).Visible = True
            sprTransDetails_Sheet1.Columns(34).Visible = True
            ' DeducteeRecNo is shown only for non-Original returns.
            sprTransDetails_Sheet1.Columns(35).Visible = True
            ' Pancounter, which only the non-Original select list reads, becomes visible.
            sprTransDetails_Sheet1.Columns(37).Visible = True
        End If
        ' The totals routine runs last, after the rows, widths and visibility are set, so it works
        ' on the grid exactly as just loaded.
        CalculateTDSAndChallanTotal()
    End Sub

    ''' <summary>
    ''' Prepares text for placement between single quotes in the query. Nothing returns the empty
    ''' string. When blnIsMySql is True, backslashes are doubled first and then every single quote
    ''' is doubled, so on MySQL a\'b becomes a\\''b, which MySQL reads back as a\'b. Doubling
    ''' backslashes first keeps a trailing backslash from escaping the closing quote. The engine
    ''' flag is read at call time, so the result matches whichever engine is active when the
    ''' FilterText copies are built.
    ''' </summary>
    Private Function EscapeSqlText(ByVal strValue As String) As String
        ' Returning the empty string means FilterText always holds a non-null value, so the
        ' comparisons with All and blank in LoadAllTransaction never meet Nothing.
        If strValue Is Nothing Then Return ""
        ' MySQL by default treats backslash as an escape inside string literals, and the other
        ' engine does not. So a\b becomes a\\b on MySQL and stays a\b otherwise.
        If blnIsMySql Then strValue = strValue.Replace("\", "\\")
        ' Doubling quotes is the standard SQL escape on both engines: O'Neil becomes O''Neil, and
        ' input with no quotes comes back unchanged.
        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Wraps one already-escaped string behind a read-only Text field. This gives the local copies
    ''' in LoadAllTransaction the same .Text shape as the combo boxes they shadow, so the query
    ''' lines need no change. It does no escaping of its own.
    ''' </summary>
    Private Class FilterText
        ''' <summary>
        ''' ReadOnly fixes the value at construction, so nothing in the query building can overwrite
        ''' the escaped text.
        ''' </summary>
        Public ReadOnly Text As String

        ''' <summary>
        ''' Stores the text exactly as passed; LoadAllTransaction passes EscapeSqlText results,
        ''' which are never Nothing.
        ''' </summary>
        Public Sub New(ByVal strText As String)
            Text = strText
        End Sub
    End Class
End Class
