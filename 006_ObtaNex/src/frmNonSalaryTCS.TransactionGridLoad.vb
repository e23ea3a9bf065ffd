Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Common
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Pass blnPeriod as True to add a payment-date range taken from mskPeriodFrom and mskPeriodTo;
    ''' the default False loads the rows without a date bound. Nothing is returned: the result is
    ''' the refreshed transaction grid. Every filter is read from the form's controls at call time,
    ''' so callers set the combos and masks first and call this afterwards.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)
        ' Every runtime error after this point jumps to PROC_ERR, including a failed query, an
        ' unreachable server or a bad challan grid lookup. PROC_ERR shows the error text and
        ' leaves through PROC_EXIT, so no exception ever reaches the caller.
        On Error GoTo PROC_ERR
        ' Holds the column list shared by every SELECT built below. Both variants have 40
        ' positions in the same order, so the fixed column indexes used after binding (1, 21 to
        ' 30, 32) refer to the same slot whichever return type was loaded.
        Dim strSelectFields As String
        ' This is an exact text comparison. Only "Original" picks the short list; any other return
        ' type text, including a blank one, gets the correction list with the Last* columns.
        If cboReturnType.Text = "Original" Then
            ' Empty-string literals take the slots that the correction list fills with
            ' UpdationMode (1), LastDeducteeRefNo through LastTotalTDSDeposited (24 to 30) and
            ' Pancounter (33), so every later column keeps its index. AmtPlusTCS is computed by
            ' the server as AmountPaid+TotalTDS: 10000 paid and 100 collected give 10100, and the
            ' result is NULL when either input is NULL.
            strSelectFields = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,TotalValue,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmountPaid+TotalTDS as AmtPlusTCS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','','','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,SurchargeApplicable,Branch,IsPermanentEstIndia,TaxOptOut115BAC,''"
        Else
            ' Position 1 carries UpdationMode, positions 24 to 30 carry the Last* values and
            ' position 33 carries Pancounter. Positions 22, 23 and 39 stay empty literals here
            ' too, so this list has exactly the same shape as the Original list.
            strSelectFields = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,TotalValue,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmountPaid+TotalTDS as AmtPlusTCS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',LastDeducteeRefNo,LastPAN,LastTDS,LastSurcharge,LastEduCess,LastTotalTDSDeducted,LastTotalTDSDeposited,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch,IsPermanentEstIndia,TaxOptOut115BAC,''"
        End If
        ' The table name is built from lblFY.Text, so each financial-year label selects its own
        ' transaction table and the label must be set before this runs.
        Dim strTransactionTable As String = ""
        ' Stays empty until one leaf of the filter tree assigns it. Each leaf writes a complete
        ' SELECT, so the branches never append to one another's text.
        Dim SQLstr As String = ""
        ' Filled by whichever data adapter runs below, then bound directly as the grid's data
        ' source.
        Dim dt As New DataTable
        ' blnIsMySql decides the identifier quoting here, and further down the null function
        ' (ISNULL or IFNULL), the date conversion functions, and which adapter and connection run
        ' the query.
        If Not blnIsMySql Then
            ' Square brackets quote the identifier for SQL Server; a label text X gives
            ' [TDS_NonSalaryTCSTransaction_X].
            strTransactionTable = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
        Else
            ' Backticks are MySQL's identifier quotes, so both servers address the same table
            ' name.
            strTransactionTable = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
        End If
        ' Runs before any query text is built, together with the table check on the next line, so
        ' both happen on every load even when the chosen filters later return no rows.
        Call DataGateway.CheckDatabaseConnection()
        ' Called with an empty string on every load, before the transaction table named above is
        ' read.
        Call CheckTDSNonSalaryTCSTransactionTable("")
        ' Zeroing the row count before querying means that a failure later in the method leaves an
        ' empty grid rather than the rows from the previous filter.
        sprTransDetails_Sheet1.RowCount = 0
        ' Loop counter used after binding to size each grid column.
        Dim i As Integer
        ' Index 0 and -1 (nothing selected) both mean no challan filter. Index 1 means
        ' transactions tagged to no challan. Any other index means transactions tagged to the
        ' challan whose ID is read from the challan grid. The whole tree is repeated under these
        ' challan modes and the four section/quarter combinations, and then split by PAN flag,
        ' branch and deductee code, each leaf assigning one complete SELECT.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            '----------No Section cbo and Quarter cbo----------'
            If cboSection.Text = "" Or cboSection.Text = "All" Then 'No Section
                ' A blank quarter and "All" both drop the quarter condition. Any other text is
                ' bound through @Quarter and must equal the stored Quarter value exactly.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then 'No section and All Quarter  >>>>1
                    ' The PAN flag is matched against exact item texts. "All" or blank adds no
                    ' condition, "Y" or "N" binds the text through @PANFlag, and "Blank" selects
                    ' rows whose PANFlag is NULL or empty. Text outside these four matches no Case
                    ' and leaves SQLstr empty, so the later steps receive only the Order By
                    ' clause.
                    Select Case cboPANFlag.Text
                        ' With no PANFlag condition, rows with any flag value pass, including
                        ' NULL.
                        Case "All", ""      'All Quarter All Section 
                            ' Branch follows the same rule as quarter and section: blank or "All"
                            ' means every branch, and anything else is matched through @Branch.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' A SelectedIndex above 0 counts as a chosen deductee code, and
                                ' the index number itself is written into the SQL: index 2 gives
                                ' DeducteeCode=2. Index 0 and -1 both mean every code, so the
                                ' combo's item order must line up with the stored code numbers.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Worked result for an assessee label of 15 and deductee index
                                    ' 2: Where AssesseeNo=15 And ReturnType=@ReturnType And
                                    ' DeducteeCode=2. AssesseeNo is inserted from
                                    ' lblAssesseeNo.Text without quotes, so the label must hold a
                                    ' number.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' This is the broadest query in the tree: only the assessee
                                    ' and the return type limit the rows. It loads when the
                                    ' challan, section, quarter, PAN flag and branch combos are
                                    ' all blank or "All" and no deductee code is chosen.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType "
                                End If
                            Else
                                ' The same deductee-code test as on the no-branch side, now
                                ' combined with a branch condition.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With branch text North and deductee index 4, the tail reads
                                    ' And DeducteeCode =4 And Branch =@Branch. @Branch is bound to
                                    ' North later, while the code stays literal text.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch =@Branch "
                                Else
                                    ' Branch is the only condition here beyond assessee and return
                                    ' type.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And Branch =@Branch "
                                End If

                            End If
                        ' "Y" and "N" share one branch because the flag text itself is passed as
                        ' @PANFlag, so PANFlag must equal that letter. A NULL PANFlag compares as
                        ' unknown and matches neither letter.
                        Case "Y", "N"     'All Quarter and PAN FLag="Y"
                            ' The branch and deductee nesting repeats unchanged under each PAN
                            ' flag case; only the PAN condition inside the strings differs.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With deductee index 3 and flag N, the string ends in And
                                    ' PANFlag =@PANFlag And DeducteeCode = 3, and N is bound to
                                    ' @PANFlag at fill time.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Assessee, return type and the exact flag letter are the only
                                    ' conditions here.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' The order of conditions in the string (PANFlag, Branch,
                                    ' DeducteeCode) does not change the result; only which
                                    ' conditions are present matters.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If

                        ' "Blank" is a literal item text, not an empty combo. It selects rows
                        ' whose PANFlag is NULL or the empty string, and because the
                        ' null-replacing function differs by server, this case splits again on
                        ' blnIsMySql.
                        Case "Blank"      'All Quarter and PAN FLag=""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' ISNULL(PANFlag,'') turns NULL into an empty string, so one
                                    ' comparison catches both NULL and empty flags; a plain
                                    ' PANFlag='' would miss the NULL rows.
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' IFNULL is MySQL's two-argument counterpart of ISNULL and
                                        ' gives the same match on NULL or empty PANFlag.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    ' Even without a deductee code, the Blank case still needs the
                                    ' server split, because the null function is the only
                                    ' server-specific part of the string.
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' "
                                    End If

                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' With a branch set and deductee index 2, SQL Server
                                        ' receives ... ISNULL(PANFlag,'') ='' And Branch =@Branch
                                        ' And DeducteeCode= 2.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And Branch =@Branch   "
                                    Else
                                        ' Differs from the SQL Server string above only by IFNULL
                                        ' in place of ISNULL.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And Branch =@Branch   "
                                    End If

                                End If
                            End If
                    End Select
                Else 'No Section  and Defined Quarter                >>>>2
                    ' The same PAN flag, branch and deductee tree as the all-quarter block, with
                    ' Quarter=@Quarter inserted right after AssesseeNo in every string.
                    Select Case cboPANFlag.Text
                        ' No PANFlag condition here; only quarter, return type and the optional
                        ' branch and deductee code apply.
                        Case "All", ""      'Defined Quarter and All Section 
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For assessee 15, a quarter text such as Q2 and deductee
                                    ' index 1, the string reads Where AssesseeNo=15 And
                                    ' Quarter=@Quarter And ReturnType =@ReturnType And
                                    ' DeducteeCode=1, with Q2 bound to @Quarter.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Picking one quarter while every other combo stays at "All"
                                    ' loads this string: that quarter's rows of the assessee and
                                    ' return type.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType  "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter and branch are both parameters, while the deductee
                                    ' code is literal text appended last.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                End If
                            End If

                        ' Within the chosen quarter, rows must also carry exactly the selected
                        ' flag letter.
                        Case "Y", "N"     'Defined Quarter and PAN FLag="Y"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' A quarter text bound to @Quarter, Y bound to @PANFlag and
                                    ' deductee index 6 give And Quarter=@Quarter And ReturnType
                                    ' =@ReturnType And PANFlag =@PANFlag And DeducteeCode=6.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Five conditions apply together: assessee, quarter, return
                                    ' type, flag letter and branch, plus the literal deductee
                                    ' code.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  And Branch =@Branch  "
                                End If
                            End If

                        ' Rows of the chosen quarter whose PANFlag is NULL or empty; the server
                        ' split again only swaps ISNULL for IFNULL.
                        Case "Blank"      'Defined Quarter and PAN FLag=""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' The space before the comma in ISNULL(PANFlag ,'') has no
                                        ' effect; the condition is the same as in the all-quarter
                                        ' Blank strings.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        ' Quarter plus a NULL-or-empty PANFlag, without branch or
                                        ' deductee narrowing.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' All optional filters except section are active here:
                                        ' quarter, blank PAN flag, branch and deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    Else
                                        ' MySQL form of the string above, using IFNULL.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    End If
                                End If
                            End If
                    End Select
                End If
            Else
                '------------Section cbo Is not Blank-----------------'
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then 'All Quarter and  Section >>>2
                    ' With a section chosen, TDSSection=@Section is added. @Section is bound to
                    ' the first three characters of cboSection.Text, so an item text XYZ extra
                    ' text filters on XYZ, and the stored TDSSection must equal exactly those
                    ' characters.
                    Select Case cboPANFlag.Text
                        ' No PAN condition; section and return type narrow the rows across every
                        ' quarter.
                        Case "All", ""      'All Quarter and  defined Section 
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' A section item starting XYZ with deductee index 5 gives And
                                    ' ReturnType=@ReturnType And TDSSection=@Section And
                                    ' DeducteeCode=5, with XYZ bound to @Section.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Section-only view across every quarter, PAN flag, branch and
                                    ' deductee code.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, branch and literal deductee code combined for all
                                    ' quarters.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                End If

                            End If

                        ' The section condition stays, and the flag letter must match exactly
                        ' through @PANFlag.
                        Case "Y", "N"     'All Quarter and Defined Section and PAN FLag="Y"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section Y-or-N example: flag Y and deductee index 1 add And
                                    ' PANFlag =@PANFlag And DeducteeCode=1 after the section
                                    ' condition.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Every optional condition except quarter and challan is
                                    ' present here.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If


                        ' Within the chosen section, only rows with a NULL or empty PANFlag are
                        ' kept.
                        Case "Blank"      'All Quarter and Defined Section and PAN FLag=""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' SQL Server form with ISNULL, including the literal
                                        ' deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        ' Section plus blank PAN flag, with no branch or deductee
                                        ' narrowing.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' Blank PAN flag together with branch and deductee code
                                        ' inside one section.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    Else
                                        ' MySQL counterpart of the string above, which differs
                                        ' only in the null function.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    End If
                                End If
                            End If
                    End Select
                Else 'Defined Quarter and Defined Section  >>>>-3
                    ' This is the most restrictive group without a challan filter: assessee,
                    ' quarter, return type and section always apply, and PAN flag, branch and
                    ' deductee code are layered on top.
                    Select Case cboPANFlag.Text
                        Case "All", ""      'Defined Quarter and  defined Section 
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter and section together, plus deductee index 3 written
                                    ' as DeducteeCode= 3.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' One quarter of one section with no further narrowing.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Adds branch as a parameter alongside quarter and section,
                                    ' with the deductee code as literal text.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch  "
                                End If
                            End If

                        ' Quarter, section and the exact flag letter must all match.
                        Case "Y", "N"     'Defined Quarter and Defined Section and PAN FLag="Y"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With deductee index 8, the string ends And
                                    ' TDSSection=@Section And PANFlag =@PANFlag And
                                    ' DeducteeCode=8.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' All parameters except the challan are in use: quarter,
                                    ' return type, section, PAN flag and branch.
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If

                        ' Rows of one quarter and one section with a NULL or empty PANFlag.
                        Case "Blank"      'Defined Quarter and Defined Section and PAN FLag=""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' SQL Server string carrying quarter, section, blank flag
                                        ' and deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        ' Quarter, section and blank flag without branch or
                                        ' deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not blnIsMySql Then
                                        ' Every optional condition of the no-challan tree at once,
                                        ' with the blank flag matched through ISNULL.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If Not blnIsMySql Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch "
                                    Else
                                        ' The MySQL version of the fullest no-challan query, using
                                        ' IFNULL.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch "
                                    End If
                                End If
                            End If
                    End Select
                End If
            End If
        Else
            '=====================================With Challan ID Condition=====================================
            '----------No Section cbo and Quarter cbo----------'
            If cboSection.Text = "" Or cboSection.Text = "All" Then 'No Section
                ' Challan mode repeats the same section, quarter, PAN flag, branch and deductee
                ' tree, but each quarter block first splits between challan index 1 (untagged
                ' rows) and a specific challan.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then 'No section and All Quarter  >>>>1
                    ' Index 1 selects transactions not yet tagged to any challan. isnull or
                    ' ifnull(TagedChallanID,0)=0 treats a NULL tag and a zero tag alike, so both
                    ' count as untagged.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Because the untagged test itself needs a null function, every leaf under
                        ' this Select splits on blnIsMySql, not just the Blank case.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'All Quarter All Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' For assessee 15 and deductee index 2 on SQL Server:
                                            ' Where AssesseeNo=15 And isnull(TagedChallanID,0) =0
                                            ' And ReturnType=@ReturnType And DeducteeCode=2.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' MySQL form using ifnull for the untagged test; MySQL
                                            ' function names are not case-sensitive, so lower case
                                            ' works the same.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Every untagged transaction of the assessee and
                                            ' return type, across all quarters, sections, flags
                                            ' and branches.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one branch and one deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows limited to one branch.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch "
                                        End If
                                    End If
                                End If
                            ' Untagged rows whose flag equals the chosen letter.
                            Case "Y", "N"     'All Quarter and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' With flag N and deductee index 4: And
                                            ' isnull(TagedChallanID,0) =0 And
                                            ' ReturnType=@ReturnType And PANFlag =@PANFlag And
                                            ' DeducteeCode= 4.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows with the chosen flag letter, without
                                            ' branch or deductee narrowing.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged test, flag letter, branch and deductee code
                                            ' together.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                        End If
                                    End If

                                End If

                            ' Two null functions are used here: one treats a NULL challan tag as
                            ' 0, the other treats a NULL PANFlag as an empty string.
                            Case "Blank"      'All Quarter and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged rows with a blank PAN flag for one deductee
                                            ' code, in SQL Server syntax.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows with a NULL or empty PANFlag, across
                                            ' every branch and deductee.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged, blank flag, branch and deductee code
                                            ' combined.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            ' The mixed-case IfNULL behaves like IFNULL, because
                                            ' MySQL function names are not case-sensitive.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IfNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' Index 2 or above reads the TagedChallanID to match from
                        ' sprChallan_Sheet1, at row Val(cboChallanID.Text)-1 and column 1. Val
                        ' takes the leading number of the combo text, so text 3 reads row 2. The
                        ' combo's numbers must therefore be one-based serials of the challan grid
                        ' rows, and the cell text is inserted into the SQL without quotes.
                        Select Case cboPANFlag.Text
                            ' An equality test on a specific ID never matches NULL, so only the
                            ' Blank case below needs the server split.
                            Case "All", ""      'All Quarter All Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' If row 2, column 1 of the challan grid holds 4521 and
                                        ' the combo shows 3, the clause becomes And TagedChallanID
                                        ' =4521, followed by the return type and deductee
                                        ' conditions.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Every transaction tagged to the chosen challan, for the
                                        ' assessee and return type.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' The chosen challan, narrowed to one branch and one
                                        ' deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' The chosen challan's rows for one branch.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And Branch =@Branch  "
                                    End If
                                End If

                            ' The chosen challan's rows whose PANFlag equals the selected letter.
                            Case "Y", "N"     'All Quarter and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' With flag Y and deductee index 1, the string has the
                                        ' challan ID literal followed by And PANFlag =@PANFlag And
                                        ' DeducteeCode= 1.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Challan, flag letter and branch together.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If

                            ' The challan is matched by plain equality, while the PAN flag still
                            ' needs the server's null function to include NULL flags.
                            Case "Blank"      'All Quarter and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string: challan ID, blank flag through
                                            ' ISNULL, and the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The chosen challan's rows with a NULL or empty
                                            ' PANFlag.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Challan, blank flag, branch and deductee code
                                            ' together.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            ' MySQL form of the challan, blank-flag and branch
                                            ' query.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select

                    End If



                Else 'No Section  and Defined Quarter                >>>>2
                    ' The quarter is fixed here, and the challan mode splits again into untagged
                    ' (index 1) and a specific challan read from the grid.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Every string below puts the untagged test before Quarter=@Quarter;
                        ' condition order does not affect the result.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'Defined Quarter and All Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' For quarter Q1 and deductee index 3 on SQL Server:
                                            ' And isnull(TagedChallanID,0) =0 And Quarter=@Quarter
                                            ' And ReturnType =@ReturnType And DeducteeCode = 3.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter, with nothing else
                                            ' narrowing them.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter for one branch and one
                                            ' deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter and one branch.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                        End If
                                    End If
                                End If

                            ' Untagged rows of one quarter whose flag matches the chosen letter.
                            Case "Y", "N"     'Defined Quarter and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string with the untagged test, quarter,
                                            ' flag letter and deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged, quarter and flag letter only.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged, quarter, flag letter, branch and deductee
                                            ' code combined.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch   "
                                        End If
                                    End If
                                End If

                            ' Untagged rows of one quarter whose PANFlag is NULL or empty, using a
                            ' null function for both the tag and the flag.
                            Case "Blank"      'Defined Quarter and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' With deductee index 7, SQL Server gets ...
                                            ' ISNULL(PANFlag ,'')='' And DeducteeCode= 7 after the
                                            ' untagged and quarter conditions.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else

                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter with a blank flag, for
                                            ' every branch and deductee.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then

                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter with a blank flag, one
                                            ' branch and one deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' The challan ID again comes from the challan grid row the combo text
                        ' names, now combined with the chosen quarter.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'Defined Quarter and All Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' If the referenced grid cell holds 88 and deductee index
                                        ' 2 is chosen, the string has And TagedChallanID =88 And
                                        ' Quarter=@Quarter And ReturnType =@ReturnType And
                                        ' DeducteeCode= 2.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' The chosen challan's rows within one quarter.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' The chosen challan within one quarter, one branch and
                                        ' one deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch   "
                                    End If
                                End If

                            Case "Y", "N"     'Defined Quarter and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Challan, quarter and flag letter, plus the deductee
                                        ' code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Challan, quarter, flag letter, branch and deductee code
                                        ' together; the extra spaces inside the string have no
                                        ' effect.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch    "
                                    End If
                                End If

                            ' Within one quarter and challan, only rows with a NULL or empty
                            ' PANFlag are kept.
                            Case "Blank"      'Defined Quarter and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' This string ends right after the deductee index with
                                            ' no trailing space; the period clause and Order By
                                            ' both begin with a space, so the joined SQL stays
                                            ' well formed.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & ""
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & ""
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The chosen challan within one quarter, with a blank
                                            ' PAN flag.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Challan, quarter, blank flag, branch and deductee
                                            ' code combined.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If

                End If
            Else
                '------------Section cbo Is not Blank-----------------'
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then 'All Quarter and  Section >>>2
                    ' A section is chosen and every quarter is included; index 1 again means
                    ' untagged rows.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Both the untagged test and the section condition appear in every leaf,
                        ' and each leaf splits on server syntax.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'All Quarter and  defined Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' For a section item starting XYZ and deductee index
                                            ' 5: And isnull(TagedChallanID,0) =0 And
                                            ' ReturnType=@ReturnType And TDSSection=@Section And
                                            ' DeducteeCode=5.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one section across every quarter.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one section for one branch and one
                                            ' deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one section and one branch.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        End If

                                    End If
                                End If

                            ' Untagged rows of one section whose flag equals the chosen letter.
                            Case "Y", "N"     'All Quarter and Defined Section and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string with the untagged test, section,
                                            ' flag letter and deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged, section and flag letter only.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged, section, flag letter, branch and deductee
                                            ' code combined.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch "
                                        End If
                                    End If

                                End If

                            ' Untagged rows of one section with a NULL or empty PANFlag.
                            Case "Blank"      'All Quarter and Defined Section and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server form that carries the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one section with a blank flag, for
                                            ' every branch and deductee.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged, section, blank flag, branch and deductee
                                            ' code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' The mixed-case IfNULL works the same as IFNULL on
                                            ' MySQL.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IfNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged, section, blank flag and branch.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' A specific challan from the grid, combined with a chosen section across
                        ' every quarter.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'All Quarter and  defined Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' If the grid cell holds 4521 and the section item starts
                                        ' XYZ: And TagedChallanID =4521 And ReturnType=@ReturnType
                                        ' And TDSSection=@Section, followed by the literal
                                        ' deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' The chosen challan's rows within one section.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Challan, section, branch and deductee code together.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  "
                                    End If
                                End If


                            ' Challan and section, plus the exact flag letter.
                            Case "Y", "N"     'All Quarter and Defined Section and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' With flag N and deductee index 3, the tail reads And
                                        ' PANFlag =@PANFlag And DeducteeCode=3.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ANd is accepted because SQL keywords are not
                                        ' case-sensitive on either server.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If

                            ' Challan and section with a NULL or empty PANFlag; only this case
                            ' needs the server split.
                            Case "Blank"      'All Quarter and Defined Section and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string with challan, section, blank flag
                                            ' and deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Challan, section and blank flag only.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then

                                        If Not blnIsMySql Then
                                            ' Challan, section, blank flag, branch and deductee
                                            ' code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select
                    End If


                Else 'Defined Quarter and Defined Section  >>>>-3
                    ' This is the narrowest region of the tree: a quarter and a section are both
                    ' fixed, and the challan mode splits into untagged rows or one specific
                    ' challan.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Every string below starts with the untagged test and then carries
                        ' quarter, return type and section.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'Defined Quarter and  defined Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' For quarter Q3, a section item starting XYZ and
                                            ' deductee index 2, SQL Server gets
                                            ' isnull(TagedChallanID,0) =0 And Quarter=@Quarter And
                                            ' ReturnType =@ReturnType And TDSSection=@Section And
                                            ' DeducteeCode=2.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter and one section.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged rows of one quarter and section for one
                                            ' branch and deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        End If
                                    End If
                                End If

                            ' Untagged, quarter, section and the exact flag letter.
                            Case "Y", "N"     'Defined Quarter and Defined Section and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string with the deductee code added.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged, quarter, section and flag letter only.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Every condition the untagged mode offers at once:
                                            ' quarter, section, flag letter, branch and deductee
                                            ' code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch   "
                                        End If
                                    End If
                                End If

                            ' Untagged rows of one quarter and section with a NULL or empty
                            ' PANFlag.
                            Case "Blank"      'Defined Quarter and Defined Section and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server form, with both ISNULL calls and the
                                            ' deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' iFnull is the same MySQL function as IFNULL, because
                                            ' function names are not case-sensitive.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Untagged, quarter, section and blank flag.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' Untagged, quarter, section, blank flag, branch and
                                            ' deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' A specific challan from the grid, within one quarter and one section.
                        Select Case cboPANFlag.Text
                            Case "All", ""      'Defined Quarter and  defined Section 
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' If the grid cell holds 88, the string reads And
                                        ' TagedChallanID =88 And Quarter=@Quarter And ReturnType
                                        ' =@ReturnType And TDSSection=@Section, followed by the
                                        ' literal deductee index.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' The chosen challan's rows within one quarter and one
                                        ' section.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Challan, quarter, section, branch and deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch "
                                    End If
                                End If

                            Case "Y", "N"     'Defined Quarter and Defined Section and PAN FLag="Y"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Challan, quarter, section and flag letter, plus the
                                        ' deductee code.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Every parameter is used here: return type, quarter,
                                        ' section, PAN flag and branch, plus the challan and
                                        ' deductee literals.
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If

                            ' Challan, quarter and section with a NULL or empty PANFlag.
                            Case "Blank"      'Defined Quarter and Defined Section and PAN FLag=""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' SQL Server string with the deductee code added.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' Challan, quarter, section and blank flag only.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not blnIsMySql Then
                                            ' This is the fullest query in the whole tree:
                                            ' challan, quarter, return type, section, blank flag,
                                            ' branch and deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If Not blnIsMySql Then
                                            ' The same without the deductee code.
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            SQLstr = "Select " & strSelectFields & " From " & strTransactionTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
        End If

        ''append criteria for Filter on Period
        If blnPeriod = True Then
            ' Date criteria are appended after the chosen WHERE text and before Order By. Each
            ' criterion starts with " And", which relies on every branch string already containing
            ' a Where clause, and all of them do.
            If Not blnIsMySql Then
                ' Both masks must pass IsDate. If either is blank or invalid, no date condition is
                ' added, and the call loads the same rows as with blnPeriod False.
                If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                    ' Style 103 reads text as day/month/year, so PaymentDate and both mask texts
                    ' are converted to smalldatetime in that order before comparing. The bounds
                    ' are inclusive through >= and <=, so a payment dated on either bound is kept.
                    ' The mask texts are embedded as quoted literals, not parameters.
                    SQLstr = SQLstr & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                End If
            ElseIf IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                ' MySQL expresses the same inclusive range with str_to_date on the column and on
                ' both mask texts, using the format string shown; it runs under the same IsDate
                ' check on both masks.
                SQLstr = SQLstr & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"
            End If
        End If
        ' Appended to every query last, so rows always arrive in ID order, whichever branch or
        ' server built the text.
        SQLstr = SQLstr & " Order By ID"
        ' The combo texts go to the query as parameters.
        If blnIsMySql Then
            ' The MySQL adapter runs on cnTPTDSMySql. Fill opens a closed connection for the call
            ' and closes it afterwards, and leaves an already open connection open.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter(SQLstr, cnTPTDSMySql)
            ' CommandTimeout is in seconds: the MySQL path waits up to 200 s and the SQL Server
            ' path up to 120 s before the fill fails into the error handler.
            adp.SelectCommand.CommandTimeout = 200
            ' All five parameters are added on every call, whichever branch built SQLstr, so every
            ' string finds the placeholders it names; parameters the chosen string never mentions
            ' go unused. AddWithValue passes the combo text as a string, so the stored values must
            ' match it exactly.
            adp.SelectCommand.Parameters.AddWithValue("@ReturnType", cboReturnType.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            ' Left keeps at most three characters, so a shorter text is passed whole. A blank
            ' section gives an empty parameter, which only the no-section strings receive, and
            ' they never read it.
            adp.SelectCommand.Parameters.AddWithValue("@Section", Microsoft.VisualBasic.Left(cboSection.Text, 3))
            ' For "Y" or "N" this is the value compared with PANFlag. For "All", blank or "Blank"
            ' it is still added, but the chosen SQL never names @PANFlag.
            adp.SelectCommand.Parameters.AddWithValue("@PANFlag", cboPANFlag.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            ' Fill appends one DataTable row per result row, already in ID order. An empty result
            ' leaves dt with its columns and no rows.
            adp.Fill(dt)
        Else
            ' The SqlClient path uses cnTPTDS. The same parameter names serve both providers,
            ' because each branch already picked ISNULL or IFNULL and the matching table quoting.
            Dim adp As New SqlClient.SqlDataAdapter(SQLstr, cnTPTDS)
            adp.SelectCommand.CommandTimeout = 120
            adp.SelectCommand.Parameters.AddWithValue("@ReturnType", cboReturnType.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            ' The same three-character section rule as on the MySQL path, so both servers filter
            ' sections identically.
            adp.SelectCommand.Parameters.AddWithValue("@Section", Microsoft.VisualBasic.Left(cboSection.Text, 3))
            adp.SelectCommand.Parameters.AddWithValue("@PANFlag", cboPANFlag.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            adp.Fill(dt)
        End If
        ' The row count is set to the result size before binding: 37 returned rows give 37 grid
        ' rows. With zero rows the grid stays empty, and the column sizing and visibility below
        ' still run.
        sprTransDetails_Sheet1.RowCount = dt.Rows.Count
        ' Binding to dt makes the grid columns follow the 40 SELECT positions in order, which is
        ' why the code below can address columns by fixed index.
        sprTransDetails_Sheet1.DataSource = dt
        ' Every column, hidden or not, is sized from its bound content. This runs before the
        ' visibility changes, so a column shown afterwards already has a fitting width.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth
        Next
        ' Uses the same "Original" text test that chose the column list. Columns not named in
        ' either branch, such as 31 and 33 to 39, keep whatever visibility they had before this
        ' call.
        If cboReturnType.Text = "Original" Then
            ' The updation mode combo is offered only for non-Original returns, matching column 1,
            ' which carries UpdationMode only in that case.
            cboUpdationMode.Visible = False
            ' Column 1 is an empty literal in the Original list, so hiding it removes a blank
            ' column.
            sprTransDetails_Sheet1.Columns.Get(1).Visible = False
            ' Column 21 holds NatureOfPayment, and it is hidden for both return types.
            sprTransDetails_Sheet1.Columns.Get(21).Visible = False
            ' Columns 22 to 30 are empty literals in the Original list, so all of them are hidden
            ' here.
            sprTransDetails_Sheet1.Columns.Get(22).Visible = False
            sprTransDetails_Sheet1.Columns.Get(23).Visible = False
            sprTransDetails_Sheet1.Columns.Get(24).Visible = False
            sprTransDetails_Sheet1.Columns.Get(25).Visible = False
            sprTransDetails_Sheet1.Columns.Get(26).Visible = False
            sprTransDetails_Sheet1.Columns.Get(27).Visible = False
            sprTransDetails_Sheet1.Columns.Get(28).Visible = False
            sprTransDetails_Sheet1.Columns.Get(29).Visible = False
            sprTransDetails_Sheet1.Columns.Get(30).Visible = False
            ' Column 32 is PANFlag; it is hidden for Original returns and shown for corrections.
            sprTransDetails_Sheet1.Columns.Get(32).Visible = False
        Else
            ' Shown again on every non-Original load, which undoes a hide left by an earlier
            ' Original load on this form.
            cboUpdationMode.Visible = True
            ' Column 1 now carries UpdationMode from the correction list.
            sprTransDetails_Sheet1.Columns.Get(1).Visible = True
            ' Columns 21 (NatureOfPayment) and 22 (an empty literal) stay hidden for corrections
            ' as well.
            sprTransDetails_Sheet1.Columns.Get(21).Visible = False
            sprTransDetails_Sheet1.Columns.Get(22).Visible = False
            ' Column 23 is shown for corrections even though it is an empty literal in both column
            ' lists.
            sprTransDetails_Sheet1.Columns.Get(23).Visible = True
            ' Columns 24 to 30 carry LastDeducteeRefNo through LastTotalTDSDeposited in the
            ' correction list, and this branch shows them all.
            sprTransDetails_Sheet1.Columns.Get(24).Visible = True
            sprTransDetails_Sheet1.Columns.Get(25).Visible = True
            sprTransDetails_Sheet1.Columns.Get(26).Visible = True
            sprTransDetails_Sheet1.Columns.Get(27).Visible = True
            sprTransDetails_Sheet1.Columns.Get(28).Visible = True
            sprTransDetails_Sheet1.Columns.Get(29).Visible = True
            sprTransDetails_Sheet1.Columns.Get(30).Visible = True
            ' PANFlag at position 32 becomes visible for corrections.
            sprTransDetails_Sheet1.Columns.Get(32).Visible = True
        End If
        ' Runs only on the success path; an error anywhere earlier jumps straight to PROC_ERR and
        ' skips this call.
        Call CalculateTDSAndChallanTotal()

' Shared exit for the normal path and, through Resume, for the error path.
PROC_EXIT:
        ' Reached after a normal load, or from PROC_ERR after its message has been shown.
        Exit Sub
PROC_ERR:
        ' The message names the form and the method, then adds Err.Description on a new line, with
        ' the Information style. The grid keeps whatever state it had reached when the error
        ' struck.
        MsgBox("Error at frmNonSalaryTCS : LoadAllTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume PROC_EXIT clears the error state and leaves the method normally, so the caller
        ' carries on as if the load had finished.
        Resume PROC_EXIT
    End Sub
End Class
