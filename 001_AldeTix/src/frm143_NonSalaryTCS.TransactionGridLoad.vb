' Fills the transaction grid on this form with rows from the tax year's non-salary TCS transaction
' table, narrowed by whatever the challan, section, quarter, PAN flag, branch and deductee combos
' currently show. LoadAllTransaction chooses one WHERE clause from a deep decision tree and may
' add a payment-date range. It then runs the statement through a SQL Server or MySQL adapter,
' picked by GalreRen_TDS.blnIsMySql, with combo texts bound as named parameters. The resulting
' DataTable becomes the data source of sprTransDetails_Sheet1, after which the columns are resized
' and some are shown or hidden by return type. It reads the challan grid sprChallan_Sheet1 to turn
' a chosen challan into an ID, and it ends by calling CalculateTDSAndChallanTotal over the rows
' just loaded.
Imports System.Data.OleDb
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole grid from the database on every call. With blnPeriod False, the default,
    ''' the date range boxes are ignored. With True they narrow the result only when both
    ''' mskPeriodFrom and mskPeriodTo hold text that IsDate accepts. Nothing is returned: the
    ''' outcome is the repopulated sprTransDetails_Sheet1, the column visibility set at the end, and
    ''' whatever CalculateTDSAndChallanTotal then derives from those rows.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)

        ' Holds only the select list, not a full statement. Every branch of the tree below wraps
        ' it as "Select <list> From <table> Where ..." and adds its own conditions.
        Dim strSelectQuery As String
        ' Both select lists carry 43 columns in the same order, so a grid column index means the
        ' same field for either return type. Only the placeholder slots differ. In an Original
        ' load, slot 1 and slots 22 to 30 are literal '' blanks. In a correction load, slot 1
        ' holds UpdationMode and slots 24 to 30 hold the Last... fields. The test is an exact
        ' match on "Original"; any other text, including an empty combo, takes the Else list.
        If cboReturnType.Text = "Original" Then
            ' AmtPlusTCS is computed by the database for each row as AmountPaid minus TotalTDS.
            ' For AmountPaid 50000 and TotalTDS 500, the grid shows 49500. The '' literals at
            ' positions 1, 22 to 30, 33, 35 and 39 reserve slots so that later fields keep their
            ' indexes: DeducteeRecNo stays at 31, PANFlag at 32 and Branch at 36, the same as in
            ' the correction list.
            strSelectQuery = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,TDSYesNo,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmountPaid-TotalTDS as AmtPlusTCS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','','','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,'',Branch,IsPermanentEstIndia,TaxOptOut115BAC,'',CentGovtPayYN,CentGovtPayChallan,CentGovtPayDate"
        Else
            ' Correction layout. Slot 1 is UpdationMode. Slots 24 to 30 are LastDeducteeRefNo,
            ' LastPAN, LastTDS, LastSurcharge, LastEduCess, LastTotalTDSDeducted and
            ' LastTotalTDSDeposited. Slot 33 is Pancounter, and slots 22, 23, 35 and 39 remain
            ' blank. The visibility block at the end of the method shows columns 1, 23 to 30 and
            ' 32 because of this layout.
            strSelectQuery = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,TDSYesNo,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmountPaid-TotalTDS as AmtPlusTCS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',LastDeducteeRefNo,LastPAN,LastTDS,LastSurcharge,LastEduCess,LastTotalTDSDeducted,LastTotalTDSDeposited,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch,IsPermanentEstIndia,TaxOptOut115BAC,'',CentGovtPayYN,CentGovtPayChallan,CentGovtPayDate"
        End If
        ' Assigned just below from the tax year and then concatenated into every variant of the
        ' statement, so all branches read the same table.
        Dim strTableName As String = ""
        ' Receives the full statement from the one branch of the tree that matches the current
        ' combo values. The optional date range and the ORDER BY clause are appended to it
        ' afterwards.
        Dim strSelectQuery1 As String = ""
        ' A new table on each call, filled by whichever adapter runs and then bound to the grid,
        ' so no rows carry over from an earlier load.
        Dim rsData As New DataTable

        ' The same flag later picks ISNULL or IFNULL in the null tests, the date conversion
        ' functions and the adapter type. Switching databases therefore changes several parts of
        ' the statement at once.
        If GalreRen_TDS.blnIsMySql = False Then
            ' SQL Server form: square brackets quote the name, and strTaxYear is appended to the
            ' fixed prefix, so each tax year reads its own table. A tax year value X gives
            ' [TDSForm143_NonSalaryTCSTransaction_X].
            strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "]"
        Else
            ' MySQL form of the same per-year table name, quoted with backticks because MySQL does
            ' not accept square-bracket quoting.
            strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "`"
        End If

        '----------------------- Check Database Connection Before Quering
        DataGateway.CheckDatabaseConnection()
        '----------------------- Check Database Connection Before Quering 
        Call CheckTDSNonSalaryTCSTransactionTable("")

        ' Empties the grid before anything is queried. If building or running the query throws,
        ' none of the rows from the previous filter remain visible. The final row count is set
        ' again from the result further down.
        sprTransDetails_Sheet1.RowCount = 0

        ' First split of the tree, on the challan combo. Index 0 (first entry) or -1 (nothing
        ' chosen) applies no challan filter. In the Else side, index 1 means untagged rows only
        ' and any higher index means one specific challan. Below this the tree splits on section,
        ' quarter, PAN flag, branch and deductee, giving 3 x 2 x 2 x 3 x 2 x 2 = 144 filter
        ' combinations. The Blank PAN paths and the challan index 1 paths split again by database
        ' dialect.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then

            ' Section is unfiltered when empty or "All". Any other text adds TDSSection=@Section,
            ' and @Section is later bound to the first four characters of the combo text.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' Quarter is unfiltered when "All" or empty. Any other text adds Quarter=@Quarter,
                ' bound to the combo text unchanged.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' PAN flag filter: "All" or empty adds nothing, "Y" or "N" compares PANFlag
                    ' with @PANFlag, and "Blank" keeps rows whose PANFlag is null or empty. Text
                    ' matching none of these cases leaves strSelectQuery1 empty. The statement
                    ' sent is then only what is appended after the tree: any date clause and "
                    ' Order By ID".
                    Select Case cboPANFlag.Text
                        ' No PAN filter. Only the assessee and return type, plus branch and
                        ' deductee when chosen, restrict the rows.
                        Case "All", ""
                            ' Branch is unfiltered when empty or "All". Any other text adds Branch
                            ' =@Branch, bound to the combo text.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' The deductee filter applies only from index 1 upward. Index 0
                                ' (the first entry) and -1 (nothing chosen) both skip it. The
                                ' index number itself, not the item text, is written into the
                                ' statement as the DeducteeCode value.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With assessee label 12 and the third deductee entry chosen
                                    ' (index 2), the clause reads "AssesseeNo=12 And
                                    ' ReturnType=@ReturnType And DeducteeCode='2'". AssesseeNo is
                                    ' copied from lblAssesseeNo.Text without quotes, so the label
                                    ' must hold a number for the statement to parse. In this one
                                    ' clause the index is placed inside quotes.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                      & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType " _
                                                      & "And DeducteeCode='" & cboDeducteeCode.SelectedIndex.ToString & "' "
                                Else
                                    ' Only assessee and return type. Every transaction of this
                                    ' assessee for the chosen return type is loaded, across all
                                    ' sections, quarters, PAN flags, branches and challans.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                      & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType "
                                End If
                            Else
                                ' A specific branch is chosen with no PAN, quarter, section or
                                ' challan filter. The deductee index goes in unquoted, so index 4
                                ' gives "DeducteeCode =4", alongside "Branch =@Branch".
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Example: branch text B and deductee index 4 return this
                                    ' assessee's rows of the chosen return type whose Branch
                                    ' equals B and whose DeducteeCode is 4.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                          & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType " _
                                                          & "And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch =@Branch "
                                Else
                                    ' Branch-only filter. With branch text B selected, only rows
                                    ' whose Branch column equals B are returned for this assessee
                                    ' and return type.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                          & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType " _
                                                          & "And Branch =@Branch "
                                End If
                            End If

                        ' "Y" and "N" share one path because the flag letter goes in through
                        ' @PANFlag rather than into the statement text.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' PAN flag plus deductee. Choosing "N" with deductee index 3
                                    ' yields rows with PANFlag = 'N' and DeducteeCode = 3, across
                                    ' all quarters, sections and challans.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' PAN flag alone narrows the assessee's rows for the return
                                    ' type to those whose PANFlag equals the chosen letter.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                End If
                            Else
                                ' PAN flag, branch and deductee are all active. @PANFlag and
                                ' @Branch are bound parameters, while the deductee index is
                                ' written into the text.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' PAN flag within one branch, with no deductee condition.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If

                        ' "Blank" cannot use @PANFlag, which would carry the word Blank. Instead a
                        ' null test matches rows whose PANFlag is null or an empty string. That
                        ' test is spelled ISNULL for SQL Server and IFNULL for MySQL, so each
                        ' Blank path splits again on the dialect flag.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' The two assignments below differ only in the name of the
                                    ' null function.
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' ISNULL(PANFlag,'') turns a null flag into '', so both
                                        ' null and empty flags satisfy ='' . A plain PANFlag=''
                                        ' would miss null flags, because comparing null yields
                                        ' unknown and the row is dropped.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL equivalent using IFNULL with the same meaning: a
                                        ' null or empty PANFlag passes, "Y" or "N" does not.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    ' Blank PAN with no deductee or branch condition, SQL Server
                                    ' spelling. It returns every row of the assessee and return
                                    ' type whose PANFlag is null or empty.
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' "
                                    Else
                                        ' MySQL spelling of the same Blank PAN clause.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' "
                                    End If

                                End If
                            Else
                                ' Blank PAN combined with a branch and a deductee index. The
                                ' dialect split is again only ISNULL versus IFNULL. Example:
                                ' branch B and index 1 keep rows with an empty flag, Branch B and
                                ' DeducteeCode 1.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    ' Blank PAN within one branch, without a deductee condition.
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And ISNULL(PANFlag,'') ='' And Branch =@Branch   "
                                    Else
                                        ' MySQL spelling of the branch-limited Blank PAN clause.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And IFNULL(PANFlag,'') ='' And Branch =@Branch   "
                                    End If
                                End If
                            End If
                    End Select
                Else

                    ' Quarter chosen, no section or challan filter. The same PAN flag, branch and
                    ' deductee tree repeats, and every clause now also carries Quarter=@Quarter.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter text Q with deductee index 1 gives
                                    ' "AssesseeNo=<label> And Quarter=@Quarter And ReturnType
                                    ' =@ReturnType And DeducteeCode=1", with @Quarter bound to Q.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter filter alone: all of the assessee's rows for that
                                    ' quarter and return type.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType  "
                                End If
                            Else
                                ' Quarter, branch and deductee index together.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter within one branch. Example: quarter Q and branch B
                                    ' return only rows carrying both values.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                End If
                            End If
                        ' Quarter plus PAN flag. Both values travel as parameters, so "Y" or "N"
                        ' is compared as given against PANFlag.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, PAN flag letter and deductee index. For example,
                                    ' "Y" with index 2 keeps rows of that quarter flagged Y for
                                    ' deductee code 2.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  "
                                End If
                            Else
                                ' Quarter, PAN flag, branch and deductee index: every non-challan,
                                ' non-section condition at once.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag  And Branch =@Branch  "
                                End If
                            End If
                        ' Blank PAN within a quarter, split by dialect for the null test. The
                        ' order of conditions inside a clause does not change the result; only
                        ' which conditions are present matters.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: rows of the chosen quarter with a null or
                                        ' empty PANFlag for the given deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL spelling of the same quarter, Blank PAN and
                                        ' deductee clause.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' Quarter and Blank PAN only, SQL Server spelling.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                ' Quarter, Blank PAN, branch and deductee together, again split by
                                ' dialect.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                 & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' Quarter, Blank PAN and branch, with no deductee
                                        ' condition.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    Else
                                        ' MySQL spelling of the quarter, Blank PAN and branch
                                        ' clause. MySQL treats IfNULL and IFNULL alike, since
                                        ' function names are not case sensitive.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IfNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    End If
                                End If
                            End If
                    End Select
                End If
            Else
                ' Section chosen, challan unfiltered, so TDSSection=@Section joins every clause.
                ' @Section is bound to Strings.Left(cboSection.Text, 4). A combo entry such as
                ' "ABCD - description" therefore compares as "ABCD", and a text shorter than four
                ' characters is passed whole.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Same three-way PAN flag split as above, now within one section.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section and deductee. A section prefix S with index 2 keeps
                                    ' rows with TDSSection = S and DeducteeCode = 2 for this
                                    ' return type, in any quarter.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Section alone narrows the assessee's rows to one section
                                    ' code, across all quarters, branches and challans.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section "
                                End If

                            Else


                                ' Section within a branch and for one deductee index.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    ' Section within a branch, no deductee condition.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                End If

                            End If

                        ' Section plus a PAN flag letter, both bound as parameters.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, PAN flag letter and deductee index.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, PAN flag, branch and deductee index all applied.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Section, PAN flag and branch, no deductee condition.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If
                        ' Section with a Blank PAN flag. This branch splits by dialect for the
                        ' null test, as in the section-free group.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: one section, PANFlag null or empty, one
                                        ' deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: one section and an empty or null PANFlag,
                                        ' with no branch or deductee condition.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                    End If

                                End If
                            Else
                                ' Section, Blank PAN, branch and deductee index, split by dialect.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: section, Blank PAN and branch only.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    End If
                                End If
                            End If
                    End Select
                Else

                    ' Section and quarter both chosen, no challan filter. This is the most
                    ' restrictive group without a challan, and every clause carries Quarter,
                    ' ReturnType and TDSSection.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Example: quarter Q, section prefix S and deductee index 3
                                    ' return rows matching all three for this assessee and return
                                    ' type.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter and section only, with no PAN, branch or deductee
                                    ' conditions.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, branch and deductee index.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter, section and branch.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch  "
                                End If
                            End If
                        ' Quarter and section with a PAN flag letter.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, PAN flag letter and deductee index.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                End If
                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Quarter, section, PAN flag, branch and deductee index. This
                                    ' is the fullest filter set that does not involve a challan.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    ' Quarter, section, PAN flag and branch.
                                    strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                End If
                            End If
                        ' Quarter and section with a Blank PAN flag, split by dialect for the null
                        ' test.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: quarter, section, null-or-empty PANFlag and
                                        ' deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: quarter, section and null-or-empty PANFlag.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                    End If
                                End If
                            Else
                                ' Quarter, section, Blank PAN, branch and deductee index, split by
                                ' dialect.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If
                                Else
                                    If GalreRen_TDS.blnIsMySql = False Then
                                        ' SQL Server: quarter, section, Blank PAN and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    Else
                                        ' MySQL spelling of the quarter, section, Blank PAN and
                                        ' branch clause.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                    End If
                                End If
                            End If
                    End Select
                End If
            End If
        Else
            ' Challan filter active, index 1 or higher. The section and quarter splits repeat
            ' inside. Each of those groups then splits on the challan index: index 1 means
            ' untagged rows, index 2 and up means one challan's rows.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' All sections and no quarter chosen, inside the challan-filtered half.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1 selects transactions not tied to a challan, meaning TagedChallanID
                    ' is null or 0. Every path under it splits on the dialect, even without a
                    ' Blank PAN test, because the null test needs isnull or ifnull.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Same PAN flag split, applied to untagged rows.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' isnull(TagedChallanID,0) =0 folds null and 0 into
                                            ' one case, so rows with no tag and rows whose tag is
                                            ' stored as 0 both appear. Here the deductee index
                                            ' narrows the untagged rows further.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' MySQL spelling with ifnull, same meaning for
                                            ' untagged rows.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: all untagged rows of the assessee for
                                            ' the return type.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType "
                                        Else
                                            ' MySQL: all untagged rows of the assessee for the
                                            ' return type.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows in one branch for one deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows in one branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And Branch =@Branch "
                                        End If
                                    End If
                                End If
                            ' Untagged rows narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, PANFlag equal to the chosen
                                            ' letter, and the deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged rows with the chosen PAN flag
                                            ' letter.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows with the chosen PAN flag, branch and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows with the chosen PAN flag within one
                                            ' branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                            ' Untagged rows whose PANFlag is also null or empty. Two null tests
                            ' sit in one clause, one for the challan tag and one for the flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests plus the deductee
                                            ' index. For index 2 the clause ends "DeducteeCode
                                            ' =2".
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged rows with an empty or null
                                            ' PANFlag.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, Blank PAN, branch and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            ' MySQL spelling of the untagged, Blank PAN and branch
                                            ' clause.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And IfNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' Index 2 and above pick one challan. The challan ID is read from
                        ' sprChallan_Sheet1, not from the combo: row Val(cboChallanID.Text) - 1,
                        ' column 1. Combo text "3" reads row 2, column 1 of the challan grid, and
                        ' that cell's text is written unquoted after "TagedChallanID =". The
                        ' combo's numbers and the challan grid's rows must stay in step.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' If row 2, column 1 of the challan grid holds 57 and
                                        ' deductee index 1 is chosen, the clause is "...
                                        ' TagedChallanID =57 And ReturnType=@ReturnType And
                                        ' DeducteeCode=1". An equality on a number already
                                        ' excludes null tags, so no null function is needed. This
                                        ' group splits by dialect only under Blank PAN.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' All rows tagged to that one challan for this return
                                        ' type, across all sections, quarters, PAN flags and
                                        ' branches.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Rows of one challan in one branch for one deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' Rows of one challan in one branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And Branch =@Branch  "
                                    End If
                                End If
                            ' Rows of one challan narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, one PAN flag letter and one deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan and one PAN flag letter.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, PAN flag, branch and deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, PAN flag and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If
                            ' Rows of one challan whose PANFlag is null or empty. Only the flag
                            ' test needs the dialect split here.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan cell value, empty-or-null flag
                                            ' and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan cell value and empty-or-null
                                            ' flag.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' One challan, Blank PAN, branch and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                  & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: one challan, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                          & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            ' MySQL spelling of the one-challan, Blank PAN and
                                            ' branch clause.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                        & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' Quarter chosen inside the challan-filtered, all-sections group. The index 1
                    ' and index 2+ split repeats with Quarter=@Quarter added.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' PAN flag split for untagged rows of one quarter.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one quarter: null-or-zero
                                            ' TagedChallanID, the matching quarter and the
                                            ' deductee index. With quarter Q and index 2, only
                                            ' untagged Q rows of deductee code 2 load.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: all untagged rows of the chosen quarter.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one quarter, one branch and one
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                             & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one quarter within one branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                            ' Untagged rows of one quarter narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, quarter, PAN flag letter and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, quarter and PAN flag letter.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, PAN flag, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, PAN flag and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                            ' Untagged rows of one quarter whose PANFlag is null or empty.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with quarter and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with quarter only.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, Blank PAN, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' One challan within one quarter. The challan ID again comes from
                        ' sprChallan_Sheet1 at row Val(cboChallanID.Text) - 1, column 1.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' With challan cell 57, quarter Q and deductee index 1,
                                        ' the clause keeps rows tagged 57 in quarter Q for
                                        ' deductee code 1.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan's rows for one quarter.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, one quarter, one branch and one deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, one quarter and one branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And Branch =@Branch   "
                                    End If
                                End If
                            ' One challan and one quarter, narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, quarter, PAN flag letter and deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, quarter, PAN flag, branch and deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, quarter, PAN flag and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And PANFlag =@PANFlag And Branch =@Branch    "
                                    End If
                                End If
                            ' One challan and one quarter with a Blank PAN flag, split by dialect
                            ' for the flag test only.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, quarter, empty-or-null flag and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, quarter and empty-or-null flag.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, quarter, Blank PAN, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, quarter, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And IFNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            Else
                ' Section chosen with a challan filter. This mirrors the all-sections challan
                ' group above, with TDSSection=@Section added to each clause.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1: untagged rows within the chosen section.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged rows of section prefix S for
                                            ' the given deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: all untagged rows of the chosen section.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section "
                                        End If
                                    End If
                                Else


                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one section, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged rows of one section within one branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        End If
                                    End If

                                End If
                            ' Untagged rows of one section narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, section, PAN flag letter and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, section and PAN flag letter.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, section, PAN flag, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, section, PAN flag and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch "
                                        End If
                                    End If
                                End If
                            ' Untagged rows of one section whose PANFlag is null or empty.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with section and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with section only.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, section, Blank PAN, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IfNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, section, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' One challan within one section. The challan cell text is concatenated
                        ' exactly as in the all-sections group.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' With challan cell 57, section prefix S and deductee
                                        ' index 3, the clause keeps rows tagged 57 in section S
                                        ' for deductee code 3.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan's rows for one section.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, section, branch and deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, section and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And Branch =@Branch  "
                                    End If
                                End If
                            ' One challan and section, narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, section, PAN flag letter and deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, section, PAN flag, branch and deductee
                                        ' index. SQL keywords are case-insensitive, so "ANd"
                                        ' parses as And.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        ' One challan, section, PAN flag and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If
                            ' One challan and section with a Blank PAN flag, split by dialect for
                            ' the flag test.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, section, empty-or-null flag and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                                & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, section and empty-or-null flag.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, section, Blank PAN, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, section, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                              & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType=@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch  "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' Section and quarter both chosen with a challan filter: the deepest group of
                    ' the tree.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Index 1: untagged rows for one quarter and section.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged rows of quarter Q and section S
                                            ' for the deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged rows of one quarter and
                                            ' section.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section, branch and deductee
                                            ' index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                            ' Untagged rows of one quarter and section narrowed by a PAN flag
                            ' letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, quarter, section, PAN flag
                                            ' letter and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: untagged, quarter, section and PAN flag
                                            ' letter.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                               & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section, PAN flag, branch and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section, PAN flag and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                            ' Untagged rows of one quarter and section whose PANFlag is null or
                            ' empty.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with quarter, section
                                            ' and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' MySQL: both ifnull tests with quarter, section and
                                            ' deductee index. MySQL accepts iFnull because
                                            ' function names are not case sensitive.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: both isnull tests with quarter and
                                            ' section.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section, Blank PAN, branch and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Untagged, quarter, section, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' One challan within one quarter and section. These are the narrowest
                        ' clauses the tree builds before PAN, branch and deductee are added.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' With challan cell 57, quarter Q, section S and deductee
                                        ' index 2, only rows matching all four, for this assessee
                                        ' and return type, load.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan's rows for one quarter and section.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section "
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, quarter, section, branch and deductee
                                        ' index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, quarter, section and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And Branch =@Branch "
                                    End If
                                End If
                            ' One challan, quarter and section, narrowed by a PAN flag letter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' One challan, quarter, section, PAN flag letter and
                                        ' deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Every filter at once: challan, quarter, section, PAN
                                        ' flag, branch and deductee index.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' One challan, quarter, section, PAN flag and branch.
                                        strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And PANFlag =@PANFlag And Branch =@Branch  "
                                    End If
                                End If
                            ' One challan, quarter and section with a Blank PAN flag, split by
                            ' dialect for the flag test.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then

                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, quarter, section, empty-or-null
                                            ' flag and deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' SQL Server: challan, quarter, section and
                                            ' empty-or-null flag.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, quarter, section, Blank PAN, branch and
                                            ' deductee index.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If
                                    Else
                                        If GalreRen_TDS.blnIsMySql = False Then
                                            ' Challan, quarter, section, Blank PAN and branch.
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                            & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And ISNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        Else
                                            strSelectQuery1 = "Select " & strSelectQuery & " From " & strTableName & " Where " _
                                                           & "AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter=@Quarter  And ReturnType =@ReturnType And TDSSection=@Section And IFNULL(PANFlag ,'')='' And Branch =@Branch   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
        End If

        ' Optional date range, applied after the tree so it stacks on whichever clause was chosen.
        ' It opens with " And" and relies on that clause ending in a complete condition.
        If blnPeriod = True Then
            ' Both boxes must pass IsDate. If either is blank or not a date, no date condition is
            ' added and the load covers all payment dates without any message. IsDate judges the
            ' text by the current culture's date rules.
            If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                ' The dialect flag picks the date conversion syntax.
                If GalreRen_TDS.blnIsMySql = False Then
                    ' Style 103 in Convert reads text as day/month/year. Both the stored
                    ' PaymentDate text and the box texts are parsed that way before comparing, and
                    ' the range is inclusive at both ends. The box texts are placed inside quotes
                    ' in the statement rather than bound as parameters.
                    strSelectQuery1 = strSelectQuery1 & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103) " _
                                                  & " And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                Else
                    ' MySQL: str_to_date converts the stored PaymentDate and both box texts with
                    ' the same format string, and the comparison is again inclusive at both ends.
                    strSelectQuery1 = strSelectQuery1 & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY') " _
                                                  & " And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"
                End If
            End If

        End If
        ' Appended last, after any date clause, so rows arrive in ID order and the grid order
        ' stays the same across reloads with the same filter.
        strSelectQuery1 = strSelectQuery1 & " Order By ID"
        ' The combo texts go to the query as parameters.
        If GalreRen_TDS.blnIsMySql Then
            ' The same statement text runs on the connection held in cnTPTDSMySql. The MySQL
            ' connector also accepts @name placeholders.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter(strSelectQuery1, cnTPTDSMySql)
            ' 200 seconds before the command times out, longer than the 120 used for SQL Server
            ' below.
            adp.SelectCommand.CommandTimeout = 200
            ' @ReturnType appears in every clause of the tree, so this binding is always used.
            adp.SelectCommand.Parameters.AddWithValue("@ReturnType", cboReturnType.Text)
            ' All five parameters are added on every call, whether or not the chosen clause names
            ' them.
            adp.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            ' Strings.Left keeps at most the first four characters of the section text, to match
            ' the TDSSection comparison. An empty combo yields an empty string.
            adp.SelectCommand.Parameters.AddWithValue("@Section", Strings.Left(cboSection.Text, 4))
            ' For a "Blank" choice this binds the word Blank. Those clauses use the null test
            ' instead and do not reference @PANFlag.
            adp.SelectCommand.Parameters.AddWithValue("@PANFlag", cboPANFlag.Text)
            ' The branch text is compared with the database's = operator against the stored Branch
            ' values.
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            ' Fill opens the connection if it is closed and restores that state afterwards. Rows
            ' land in rsData with the 43 select-list columns.
            adp.Fill(rsData)
        Else
            ' SQL Server path on cnTPTDS with the identical statement text. @name placeholders are
            ' native SqlClient syntax.
            Dim adp As New SqlClient.SqlDataAdapter(strSelectQuery1, cnTPTDS)
            ' Two-minute limit for the SQL Server command.
            adp.SelectCommand.CommandTimeout = 120
            ' Same five bindings as the MySQL path. SqlClient matches parameters by name, so the
            ' order they are added in has no effect.
            adp.SelectCommand.Parameters.AddWithValue("@ReturnType", cboReturnType.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            ' Same four-character section prefix as in the MySQL path.
            adp.SelectCommand.Parameters.AddWithValue("@Section", Strings.Left(cboSection.Text, 4))
            adp.SelectCommand.Parameters.AddWithValue("@PANFlag", cboPANFlag.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            ' Rows from SQL Server land in the same rsData table, so the code below need not know
            ' which database answered.
            adp.Fill(rsData)
        End If
        ' The row count comes from the result before binding, giving one sheet row per returned
        ' transaction. An empty result leaves zero rows, so the grid stays blank.
        sprTransDetails_Sheet1.RowCount = rsData.Rows.Count
        ' After binding, the sheet's columns follow the DataTable's columns. Later code therefore
        ' addresses fields by their position in the select list.
        sprTransDetails_Sheet1.DataSource = rsData
        ' Each column is fitted to what it holds after binding, so widths follow the data of this
        ' load rather than the last one.
        For i As Integer = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth
        Next

        ' Uses the same exact "Original" test that built the select list. The indexes below are
        ' select-list positions, so changing either list means checking these lines too.
        If cboReturnType.Text = "Original" Then
            ' The updation mode combo relates to slot 1, which an Original load fills with a
            ' blank, so the combo is hidden.
            cboUpdationMode.Visible = False
            ' Slot 1 is the '' placeholder in an Original load.
            sprTransDetails_Sheet1.Columns(1).Visible = False
            ' Slot 21 is NatureOfPayment. It is hidden for both return types.
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            ' Slots 22 to 30 are all blank placeholders in an Original load, so each is hidden.
            sprTransDetails_Sheet1.Columns(23).Visible = False
            sprTransDetails_Sheet1.Columns(24).Visible = False
            sprTransDetails_Sheet1.Columns(25).Visible = False
            sprTransDetails_Sheet1.Columns(26).Visible = False
            sprTransDetails_Sheet1.Columns(27).Visible = False
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
            sprTransDetails_Sheet1.Columns(30).Visible = False
            ' Slot 32 is PANFlag. It is hidden for an Original load and shown for a correction.
            ' Slot 31, DeducteeRecNo, is not touched in either case.
            sprTransDetails_Sheet1.Columns(32).Visible = False
        Else
            ' Correction load: the updation mode combo and slot 1, UpdationMode, become visible.
            cboUpdationMode.Visible = True
            ' Slot 1 holds UpdationMode in the correction select list.
            sprTransDetails_Sheet1.Columns(1).Visible = True
            ' Slots 21 (NatureOfPayment) and 22 (a blank) stay hidden for corrections as well.
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            ' Slot 23 is blank in both lists but is shown for corrections. Slots 24 to 30 show
            ' LastDeducteeRefNo through LastTotalTDSDeposited.
            sprTransDetails_Sheet1.Columns(23).Visible = True
            sprTransDetails_Sheet1.Columns(24).Visible = True
            sprTransDetails_Sheet1.Columns(25).Visible = True
            sprTransDetails_Sheet1.Columns(26).Visible = True
            sprTransDetails_Sheet1.Columns(27).Visible = True
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
            sprTransDetails_Sheet1.Columns(30).Visible = True
            ' PANFlag at slot 32 is shown for corrections.
            sprTransDetails_Sheet1.Columns(32).Visible = True
        End If

        ' Runs only after the grid is bound and its columns are set, so it works on exactly the
        ' rows this load returned.
        Call CalculateTDSAndChallanTotal()

    End Sub

End Class
