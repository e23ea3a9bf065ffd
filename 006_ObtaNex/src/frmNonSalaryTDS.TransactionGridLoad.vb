' Fills the transaction grid of the non-salary TDS form from the per-year table
' TDS_NonSalaryTDSTransaction_<financial year>. The rows are filtered by the form's challan,
' section, quarter, PAN-flag, branch and deductee-code selections, plus an optional payment-date
' range. LoadAllTransaction first rewrites ReturnSecCode '94C1' to '94C' in that table. It then
' walks a nested decision tree to pick one fully written SELECT, using ISNULL or IFNULL according
' to TaxPro_TDS.blnIsMySql. It appends the period range and ORDER BY ID, binds the result to
' sprTransDetails_Sheet1, sizes and hides columns by position, and calls
' CalculateTDSAndChallanTotal. The nested FilterText class holds the SqlText results for branch
' and section so they can be read with the same .Text syntax as the combo boxes they shadow.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds sprTransDetails_Sheet1 on every call. The grid is emptied before the query runs, so
    ''' if the query or any later step fails, the grid stays empty rather than showing rows from the
    ''' previous filter. blnPeriod defaults to False. Only when a caller passes True are
    ''' mskPeriodFrom and mskPeriodTo read, and even then both must pass IsDate or no date range is
    ''' added. The method returns nothing: its results are the grid contents, the visibility of
    ''' cboUpdationMode and the totals recalculated at the end.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional blnPeriod As Boolean = False)
        ' Show All Transaction Of Provision Tab

        On Error GoTo L37

        ' sql1 holds the column list shared by every SELECT below, and sql2 holds the statement
        ' being built. sql2 is reused: it first carries the ReturnSecCode update, then the SELECT.
        ' For that reason every leaf of the filter tree assigns a complete "Select ..." string
        ' instead of appending to sql2.
        Dim sql1, sql2 As String
        ' Quote-safe copies of the branch and section texts used in the queries below
        Dim cboBranch As New FilterText(SqlText(Me.cboBranch.Text))
        ' Both locals, this one and the branch one above, have the same names as the form's
        ' cboBranch and cboSection controls. From here to the end of the method, every
        ' cboBranch.Text and cboSection.Text reads the SqlText result stored in FilterText, not
        ' the live control. The right-hand sides use Me. because that is the only way left to
        ' reach the controls. So the later tests against "All" and "" are made on the SqlText
        ' output, and that output is what gets pasted into the queries.
        Dim cboSection As New FilterText(SqlText(Me.cboSection.Text))
        ' Only the exact text "Original" selects the first column list. Any other return type,
        ' including an empty combo, gets the revision list with UpdationMode, the Last* fields and
        ' Pancounter.
        If cboReturnType.Text = "Original" Then
            ' Both lists yield 43 columns in the same positions, with '' literals wherever a field
            ' does not apply. Because of this, the column indexes used at the end of the method
            ' mean the same field for either return type: 0 is ID, 1 is UpdationMode or blank, 18
            ' is TagedChallanID, 19 DeducteeCode, 30 DeducteeRecNo, 31 PANFlag, 32 Pancounter or
            ' blank, 35 Branch and 42 a trailing blank. Adding or removing a field in one list
            ' without the other shifts every index after it.
            sql1 = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo," &
                    "ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','','','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,SurchargeApplicable,Branch,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore,'' "
        Else
            ' In this list, positions 23 to 29 carry LastDeducteeRefNo through
            ' LastTotalTDSDeposited and position 32 carries Pancounter. These are the columns the
            ' end of the method shows only for non-Original returns. Positions 21 and 22 remain
            ' blank literals here as in the Original list.
            sql1 = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo," &
                 "ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',LastDeducteeRefNo,LastPAN,LastTDS,LastSurcharge,LastEduCess,LastTotalTDSDeducted,LastTotalTDSDeposited,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore,'' "
        End If

        ' stb_Main ends up holding the quoted table name. The plain form assigned first is
        ' overwritten before any statement uses it.
        Dim stb_Main As String

        sql2 = ""
        ' Provision is replaced by the DataTable that Connect.GetTable returns further down. The
        ' empty table created here is never filled.
        Dim Provision As New DataTable

        ' One table exists per financial year, named from lblFY.Text. If that label read X, the
        ' name would be TDS_NonSalaryTDSTransaction_X, so lblFY must be set before this method
        ' runs.
        stb_Main = "TDS_NonSalaryTDSTransaction_" & lblFY.Text
        ' The connection check and the table check both run before any statement is sent. This
        ' ensures the update and the select below work on a connection and a table that were
        ' checked on this call. Moving either call below the update would let the update run
        ' first.
        DataGateway.CheckDatabaseConnection()
        CheckTDSNonSalaryTDSTransactionTable("")
        ' Square brackets quote the identifier for the non-MySQL engine and backticks quote it for
        ' MySQL. Each engine then reads the year-suffixed name as a single identifier. The quoted
        ' form is what every later statement uses.
        If Not TaxPro_TDS.blnIsMySql Then
            stb_Main = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            stb_Main = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        ' This runs on every load. It changes every row of the year table whose ReturnSecCode is
        ' '94C1' to '94C', for all assessees, because there is no AssesseeNo condition. Because it
        ' runs before the SELECT, the grid shows the rewritten code. The grid does not show
        ' whether the value was stored as '94C1'.
        sql2 = "update " & stb_Main & " set ReturnSecCode='94C' where ReturnSecCode='94C1' "
        Connect.RunSql(sql2)
        ' Emptying the grid here means that if the query or any later step raises an error, the
        ' handler exits with no rows shown rather than the rows of the previous filter.
        sprTransDetails_Sheet1.RowCount = 0
        ' ctr is used only as the column index in the width loop after binding.
        Dim ctr As Integer


        ' The filter tree nests in a fixed order: challan, then section, then quarter, then PAN
        ' flag, then branch, then deductee code. It splits by engine only where a null function is
        ' needed. Each leaf writes a whole SELECT, so a change to one condition must be repeated
        ' in every leaf that contains it. Challan index 0, or -1 when nothing is selected, adds no
        ' challan condition. Index 1 and above are handled in the outer Else part.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            ' This test reads the local FilterText, so it checks whether the SqlText result of the
            ' section combo is "" or "All". In either case TDSSection is left out of the WHERE
            ' clause.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' Quarter "All" or "" leaves Quarter out of the WHERE clause. Any other text is
                ' compared with the Quarter column as it stands, in the Else part below.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' PAN flag handling: "All" or "" adds nothing, "Y" or "N" matches PANFlag
                    ' exactly, and "Blank" matches rows whose PANFlag is NULL or an empty string.
                    ' The same four cases repeat at every quarter and section level of the tree.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            ' Branch is also tested through the local FilterText. "" or "All"
                            ' means no Branch condition; any other value is compared with Branch
                            ' exactly.
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                ' Deductee filtering uses the combo's SelectedIndex, not its text.
                                ' Index 0 or -1 adds no condition. Index n > 0 adds DeducteeCode =
                                ' n, so the third item (index 2) matches rows whose DeducteeCode
                                ' is 2. This means the item order of cboDeducteeCode must line up
                                ' with the stored codes.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Worked example: with assessee label 5, return type Original
                                    ' and deductee index 2, this gives ...Where AssesseeNo=5 And
                                    ' ReturnType='Original' And DeducteeCode='2'. This leaf wraps
                                    ' the code in quotes, while the other leaves compare it as a
                                    ' bare number.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And DeducteeCode='" & cboDeducteeCode.SelectedIndex.ToString & "' "
                                Else
                                    ' This is the broadest query in the method: only the assessee
                                    ' and the return type restrict the rows, e.g. Where
                                    ' AssesseeNo=5 And ReturnType='Original' .
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' "
                                End If

                            Else
                                ' This path is taken when a specific branch is chosen. Branch is
                                ' added after the deductee test has been decided, so both the
                                ' with-code and without-code leaves carry it.
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With branch North and deductee index 2, the WHERE clause
                                    ' ends in ...And DeducteeCode =2 And Branch ='North'. Here
                                    ' DeducteeCode comes before Branch, unlike most other leaves;
                                    ' the order of AND terms does not change the rows returned.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch ='" & cboBranch.Text & "' "
                                Else
                                    ' This leaf filters by assessee, return type and branch only,
                                    ' e.g. ...ReturnType='Original' And Branch ='North' .
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And Branch ='" & cboBranch.Text & "' "
                                End If


                            End If

                        ' "Y" and "N" share one set of leaves. The flag text is pasted as is,
                        ' giving PANFlag ='Y' or PANFlag ='N'. No null function is needed, so each
                        ' of these leaves serves both engines with one string.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With flag N and deductee index 2, this gives ...And PANFlag
                                    ' ='N' And DeducteeCode = 2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                ElseIf cboDeducteeCode.SelectedIndex <= 0 Then
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' For a chosen branch, the conditions run PAN flag, branch,
                                    ' deductee code, e.g. ...And PANFlag ='Y' And Branch ='North'
                                    ' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                ElseIf cboDeducteeCode.SelectedIndex <= 0 Then
                                    ' Same as above without the deductee condition.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                    "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If


                        ' "Blank" is the PAN-flag case that needs an engine split. SQL Server's
                        ' ISNULL and MySQL's IFNULL both turn a NULL PANFlag into '', so NULL and
                        ' empty flags match the same comparison. A plain PANFlag='' would not
                        ' match NULL rows.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' TaxPro_TDS.blnIsMySql is read again at each Blank leaf
                                    ' rather than once. That is why every Blank leaf comes as a
                                    ' pair of strings that differ only in the null function name.
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' SQL Server form: with deductee index 2 this gives ...And
                                        ' ReturnType='Original' And ISNULL(PANFlag,'') ='' And
                                        ' DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                           "' And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL function names are not case-sensitive, so the
                                        ' spellings IfNULL, IFNULL and iFnull used across these
                                        ' leaves all call the same IFNULL function.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                           "' And IfNULL(PANFlag,'') =''And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' This Blank leaf has no branch and no deductee code, so
                                        ' it returns every row of the assessee and return type
                                        ' whose PAN flag is NULL or empty.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And ISNULL(PANFlag,'') =''"
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                           "' And IFNULL(PANFlag,'') =''"
                                    End If

                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Branch and deductee code together with a blank PAN flag,
                                        ' e.g. ...ISNULL(PANFlag,'') ='' And Branch ='North'  And
                                        ' DeducteeCode= 2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                           "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                    "' And IfNULL(PANFlag,'') =''" & " And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If
                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Same as above without the deductee condition.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And IfNULL(PANFlag,'') =''" & " And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If
                            End If
                    End Select
                Else
                    ' With a specific quarter, the same PAN, branch and deductee tree repeats with
                    ' Quarter='<quarter text>' placed before ReturnType. The quarter text comes
                    ' straight from cboQuarter, not through SqlText or FilterText.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With quarter Q2 and deductee index 2, this gives ...Where
                                    ' AssesseeNo=5 And Quarter='Q2'  And ReturnType ='Original'
                                    ' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                       "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Quarter and return type only: every transaction of the
                                    ' assessee in that quarter for that return type.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' A branch within a quarter: ...Quarter='Q2'  And ReturnType
                                    ' ='Original' And Branch ='North' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                    "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                    "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If

                        ' As above, "Y" and "N" share their leaves and the flag is compared
                        ' exactly.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With flag N: ...Quarter='Q2'  And ReturnType ='Original' And
                                    ' PANFlag ='N' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                    "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                  "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' This is the most specific leaf in the quarter part: quarter,
                                    ' return type, PAN flag, branch and deductee code all apply.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                  "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                  "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank within a quarter repeats the engine split. Here the null function
                        ' is written with a space before its comma, which both engines accept.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' SQL Server form: ...Quarter='Q2'  And ReturnType
                                        ' ='Original' And ISNULL(PANFlag ,'')='' And
                                        ' DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                       "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                      "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' This leaf ends with the blank-flag comparison and no
                                        ' trailing space. The period and ORDER BY text appended
                                        ' later each start with a space, so the statement still
                                        ' joins correctly.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                     "' And ISNULL(PANFlag ,'')=''"
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                     "' And IFNULL(PANFlag ,'')=''"
                                    End If

                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Blank flag, branch and deductee code inside a quarter;
                                        ' the MySQL twin below differs only in using IfNULL.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                      "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                     "' And IfNULL(PANFlag ,'')=''" & " And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                      "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                     "' And IFNULL(PANFlag ,'')=''" & " And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If
                            End If
                    End Select
                End If
            Else
                ' A specific section is chosen. The leaves here add TDSSection =
                ' MapSection(section text). MapSection receives the FilterText value, which has
                ' already passed through SqlText, and its result is pasted between quotes with no
                ' further processing.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' The PAN-flag tree is repeated, with the section condition placed right after
                    ' ReturnType in every leaf.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' With deductee index 2 this gives ...Where AssesseeNo=5 And
                                    ' ReturnType='Original' And TDSSection='<MapSection result>'
                                    ' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' Every transaction of one section for the assessee and return
                                    ' type, across all quarters, flags and branches.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Section, branch and deductee code: ...TDSSection='<mapped>'
                                    ' And Branch ='North' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                  "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                   "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                End If

                            End If

                        ' Section plus an exact PAN flag, handled the same way as in the
                        ' section-less part.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' ...TDSSection='<mapped>' And PANFlag ='Y' And
                                    ' DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                     "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                     "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' All of section, flag, branch and deductee code without a
                                    ' quarter.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                    "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                    "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                End If

                            End If

                        ' Section with a blank PAN flag, split by engine for the null function.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' SQL Server form: ...TDSSection='<mapped>' And
                                        ' ISNULL(PANFlag ,'')=''  And DeducteeCode= 2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And IfNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Blank flag within a section, without branch or deductee
                                        ' code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                      "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')=''  "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                      "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')=''  "
                                    End If
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Blank flag, section, branch and deductee code in SQL
                                        ' Server syntax.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                       "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    End If
                                End If
                            End If
                    End Select
                Else
                    ' Section and quarter are both set, so four conditions come before the PAN
                    ' flag, e.g. Where AssesseeNo=5 And Quarter='Q2'  And ReturnType ='Original'
                    ' And TDSSection='<mapped>'.
                    Select Case cboPANFlag.Text
                        Case "All", ""
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Adds the deductee code to the four base conditions:
                                    ' ...TDSSection='<mapped>' And DeducteeCode= 2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                  "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    ' The base query for one section in one quarter.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                 "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' Adds the branch before the deductee code.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                    "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                  "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'  "
                                End If


                            End If

                        ' Exact PAN flag within a quarter and a section.
                        Case "Y", "N"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' ...Quarter='Q2'  And ReturnType ='Original' And
                                    ' TDSSection='<mapped>' And PANFlag ='N' And DeducteeCode=2.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                    "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                   "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                End If


                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    ' This is the fullest leaf of the no-challan half: assessee,
                                    ' quarter, return type, section, flag, branch and deductee
                                    ' code.
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                 "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                Else
                                    sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                 "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'  "
                                End If
                            End If

                        ' Blank flag within a quarter and section, split by engine.
                        Case "Blank"
                            If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' SQL Server form: ...TDSSection='<mapped>' And
                                        ' ISNULL(PANFlag ,'')='' And DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                       "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' Blank flag within quarter and section, no branch or
                                        ' deductee code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                      "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                     "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                    End If

                                End If

                            Else
                                If cboDeducteeCode.SelectedIndex > 0 Then
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        ' This SQL Server leaf (blank flag, branch and deductee
                                        ' code) compares TDSSection with the SqlText value itself
                                        ' rather than with MapSection of it. So rows match only
                                        ' where TDSSection holds exactly that text, while the
                                        ' MySQL twin below uses the mapped value.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                         "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' MySQL twin of the leaf above, using MapSection.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    End If

                                Else
                                    If Not TaxPro_TDS.blnIsMySql Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                    End If
                                End If
                            End If
                    End Select
                End If
            End If

        Else
            ' Challan index 1 or above. The tree below matches the no-challan half, with one extra
            ' condition decided by the challan index at each quarter level. Index 1 keeps only
            ' untagged rows. A higher index keeps only rows tagged to the challan read from
            ' sprChallan_Sheet1.
            If cboSection.Text = "" Or cboSection.Text = "All" Then
                ' Quarter is tested before the challan index here, so each quarter branch contains
                ' its own untagged and tagged subtrees.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1 selects untagged rows. isnull or ifnull(TagedChallanID,0)=0 treats a
                    ' NULL tag the same as 0, so both count as not linked to any challan. The null
                    ' function makes even the All-flag leaves split by engine in this subtree.
                    If cboChallanID.SelectedIndex = 1 Then
                        ' Same PAN-flag cases as before, each now carrying the untagged-challan
                        ' condition right after AssesseeNo.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' With deductee index 2: Where AssesseeNo=5 And
                                            ' isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And DeducteeCode=2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                                "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                              "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Every untagged row for the assessee and return type.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows for one branch and deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And iFnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And Branch ='" & cboBranch.Text & "' "
                                        End If

                                    End If
                                End If

                            ' Exact PAN flag among untagged rows.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' ...isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And PANFlag ='Y' And
                                            ' DeducteeCode= 2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows with flag, branch and deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                          "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                          "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                                "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                             "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If

                            ' A blank flag among untagged rows uses two null functions, one for
                            ' the challan tag and one for the flag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' SQL Server form: ...isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And ISNULL(PANFlag ,'')='' And
                                            ' DeducteeCode =2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                          "' And IfNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And IfNULL(PANFlag ,'')='' "
                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                             "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows with a blank flag for one branch.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                           "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If

                                    End If
                                End If
                        End Select

                    Else
                        ' Indexes above 1 name a challan by its serial. Val(cboChallanID.Text) - 1
                        ' turns the combo text into a zero-based row of sprChallan_Sheet1, and
                        ' column 1 of that row supplies the TagedChallanID value. For text "3" the
                        ' lookup reads row 2, column 1; if that cell holds 17, the condition
                        ' becomes TagedChallanID =17. The challan grid must already be loaded, in
                        ' the same order as the combo, before this method runs.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' The cell text is pasted without quotes, so it has to be
                                        ' numeric for the statement to parse. Example: Where
                                        ' AssesseeNo=5 And TagedChallanID =17 And
                                        ' ReturnType='Original' And DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        ' All rows tagged to the chosen challan for the assessee
                                        ' and return type. Since no null function appears, one
                                        ' string serves both engines.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                        " And ReturnType='" & cboReturnType.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Tagged rows for one branch and deductee code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If

                            ' Exact PAN flag among rows tagged to the chosen challan.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ...TagedChallanID =17 And ReturnType='Original' And
                                        ' PANFlag ='N' And DeducteeCode= 2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If

                            ' A blank flag among tagged rows needs the engine split again, but
                            ' only for PANFlag.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' SQL Server form: ...TagedChallanID =17 And
                                            ' ReturnType='Original' And ISNULL(PANFlag ,'')='' And
                                            ' DeducteeCode = 2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Tagged rows with a blank flag, one branch and one
                                            ' deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                           " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                        " And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                        " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If

                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' With a quarter chosen, index 1 again means untagged rows, now also limited
                    ' to that quarter.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Where AssesseeNo=5 And  isnull(TagedChallanID,0) =0
                                            ' And Quarter='Q2'  And ReturnType ='Original' And
                                            ' DeducteeCode = 2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Every untagged row in the quarter for the assessee
                                            ' and return type.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows in the quarter for one branch and
                                            ' deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If

                            ' Exact PAN flag among untagged rows of one quarter.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' ...isnull(TagedChallanID,0) =0  And Quarter='Q2'
                                            ' And ReturnType ='Original' And PANFlag ='Y' And
                                            ' DeducteeCode= 2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If

                            ' A blank flag among untagged rows of one quarter.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' SQL Server form, with two ISNULL calls: one on
                                            ' TagedChallanID, one on PANFlag.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And IfNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' Quarter and a specific challan: the challan value comes from the same
                        ' sprChallan_Sheet1 lookup, and Quarter follows it.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ...TagedChallanID =17 And Quarter='Q2'  And ReturnType
                                        ' ='Original' And DeducteeCode= 2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Tagged rows of one quarter for one branch and deductee
                                        ' code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                    End If

                                End If

                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Exact flag, tagged challan and quarter with a deductee
                                        ' code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                    End If

                                End If

                            ' A blank flag with a tagged challan and a quarter, split by engine.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' This leaf ends right after the deductee number, with
                                            ' no trailing space. The text appended later starts
                                            ' with a space, so the statement still joins
                                            ' correctly.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString
                                        Else
                                            ' MySQL twin of the leaf above, using IFNULL.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If

                                    End If
                                End If
                        End Select
                    End If
                End If
            Else
                ' Section plus challan. In the quarter-less part of this block, every leaf
                ' compares TDSSection with the SqlText value itself, not through MapSection. So
                ' rows match only where TDSSection holds exactly that text. The quarter part
                ' further down uses MapSection in all but its first SQL Server leaf.
                If cboQuarter.Text = "All" Or cboQuarter.Text = "" Then
                    ' Index 1: untagged rows within one section.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' ...isnull(TagedChallanID,0) =0  And
                                            ' ReturnType='Original' And TDSSection='<section
                                            ' text>' And DeducteeCode=2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Every untagged row of the section for the assessee
                                            ' and return type.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows of the section for one branch and
                                            ' deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If

                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Exact flag among untagged rows of the section.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If

                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' A blank flag among untagged rows of the section, SQL
                                            ' Server form.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And IfNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text &
                                            "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' Indexes above 1 within a section: tagged to the chosen challan, with the
                        ' section text unmapped.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ...TagedChallanID =17 And ReturnType='Original' And
                                        ' TDSSection='<section text>' And DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If

                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Tagged rows of the section with an exact PAN flag and a
                                        ' deductee code. The "ANd" in the branch leaf below is
                                        ' still the AND keyword, since SQL keywords are not
                                        ' case-sensitive.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If

                                End If

                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' A blank flag among tagged rows of the section, SQL
                                            ' Server form.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "
                                        End If

                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                    " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                        End If

                                    End If
                                End If
                        End Select
                    End If
                Else
                    ' Quarter, section and challan are all set. This is the deepest part of the
                    ' tree, with five fixed conditions before the PAN flag.
                    If cboChallanID.SelectedIndex = 1 Then
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' This first SQL Server leaf compares TDSSection with
                                            ' the unmapped text, while its MySQL twin below and
                                            ' the other leaves of this part use MapSection.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                         "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' ...ifnull(TagedChallanID,0) =0  And Quarter='Q2'
                                            ' And ReturnType ='Original' And TDSSection='<mapped>'
                                            ' And DeducteeCode=2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' Untagged rows of one quarter and section.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                         "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                        "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                           "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                          "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                           "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                          "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If

                            ' Exact PAN flag among untagged rows of one quarter and section.
                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' ...Quarter='Q2'  And ReturnType ='Original' And
                                            ' TDSSection='<mapped>' And PANFlag ='Y' And
                                            ' DeducteeCode=2.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                          "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If

                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'   And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'   And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                             "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                             "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If

                            ' A blank flag among untagged rows of one quarter and section.
                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' SQL Server form with ISNULL on both the challan tag
                                            ' and the flag.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                                 "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                                "' And TDSSection='" & MapSection(cboSection.Text) & "' And IfNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                              "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                               "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                              "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                               "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text &
                                            "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                End If
                        End Select
                    Else
                        ' A tagged challan with quarter and section: all filters can apply at
                        ' once.
                        Select Case cboPANFlag.Text
                            Case "All", ""
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' ...TagedChallanID =17 And Quarter='Q2'  And ReturnType
                                        ' ='Original' And TDSSection='<mapped>' And
                                        ' DeducteeCode=2.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Tagged rows of one quarter and section for one branch
                                        ' and deductee code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                  " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And Branch ='" & cboBranch.Text & "' "
                                    End If

                                End If

                            Case "Y", "N"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        ' Exact flag, tagged challan, quarter and section with a
                                        ' deductee code.
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                    End If

                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                    Else
                                        sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                   " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                    End If
                                End If

                            Case "Blank"
                                If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            ' A blank flag among tagged rows of one quarter and
                                            ' section, SQL Server form.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                          " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                          " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                        " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                        " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' "
                                        End If
                                    End If
                                Else
                                    If cboDeducteeCode.SelectedIndex > 0 Then
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                               " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' The fullest leaf in the method: assessee, challan,
                                            ' quarter, return type, section, blank flag, branch
                                            ' and deductee code.
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                               " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        End If

                                    Else
                                        If Not TaxPro_TDS.blnIsMySql Then
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                           " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        Else
                                            sql2 = "Select " & sql1 & " From " & stb_Main & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text &
                                           " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & MapSection(cboSection.Text) & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                        End If
                                    End If
                                End If
                        End Select
                    End If
                End If
            End If
        End If
        ' The date range is added only when the caller asks for it. Every leaf ends inside its
        ' WHERE clause, so the text below starting with " And" attaches directly to whichever
        ' SELECT was chosen.
        If blnPeriod = True Then
            ' The engine decides how the text dates are parsed; the non-MySQL branch uses CONVERT
            ' and the MySQL branch uses str_to_date.
            If Not TaxPro_TDS.blnIsMySql Then
                ' IsDate checks the masked texts in .NET under the current culture before they
                ' reach SQL. If either check fails, the whole period condition is skipped and the
                ' rows are not limited by date.
                If IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                    ' CONVERT style 103 reads text as dd/mm/yyyy. PaymentDate is stored as text
                    ' and parsed day-first, as are the two masked values. Both bounds are
                    ' inclusive, so a payment dated on either end date is included.
                    sql2 = sql2 & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=" & "Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                End If
            ElseIf IsDate(mskPeriodFrom.Text) And IsDate(mskPeriodTo.Text) Then
                ' str_to_date with '%d/%m/%Y' uses the same day-first layout. In MySQL it yields
                ' NULL for text that does not fit, and a NULL PaymentDate fails both comparisons,
                ' so such rows are left out.
                sql2 = sql2 & " And str_to_date(PaymentDate,'%d/%m/%Y')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%Y')  And str_to_date(PaymentDate,'%d/%m/%Y') <=" & "str_to_date('" & mskPeriodTo.Text & "','%d/%m/%Y')"
            End If


        End If
        ' Appended last so the period clause above still falls inside the WHERE clause. Rows come
        ' back in ID order, which is the order the grid shows them.
        sql2 = sql2 & " Order By ID"
        ' Connect.GetTable runs the final SELECT and returns the DataTable that replaces the empty
        ' one created earlier.
        Provision = Connect.GetTable(sql2)
        ' RowCount is set from the result before binding. With no matching rows it stays 0 and the
        ' grid shows nothing.
        sprTransDetails_Sheet1.RowCount = Provision.Rows.Count
        ' Binding makes the grid columns follow the SELECT list, which is why the later visibility
        ' code can refer to columns by position.
        sprTransDetails_Sheet1.DataSource = Provision
        ' Every column, hidden ones included, is sized to its preferred width for the rows just
        ' bound. This runs before the visibility toggles, so columns shown later already have a
        ' fitted width.
        For ctr = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(ctr).Width = sprTransDetails_Sheet1.Columns(ctr).GetPreferredWidth()
        Next

        ' Visibility is set by position and therefore depends on the order of sql1. For Original
        ' returns, the hidden columns are 1 (blank in place of UpdationMode), 21 to 29 (blank
        ' literals), 30 (DeducteeRecNo) and 32 (blank in place of Pancounter).
        If cboReturnType.Text = "Original" Then
            ' The updation-mode combo is hidden together with column 1, which for Original returns
            ' holds only the '' literal.
            cboUpdationMode.Visible = False
            ' Column 1 is the '' literal here, so showing it would display an empty column.
            sprTransDetails_Sheet1.Columns(1).Visible = False
            ' Columns 21 to 29 are all '' literals in the Original list.
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            sprTransDetails_Sheet1.Columns(24).Visible = False
            sprTransDetails_Sheet1.Columns(25).Visible = False
            sprTransDetails_Sheet1.Columns(26).Visible = False
            sprTransDetails_Sheet1.Columns(27).Visible = False
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
            sprTransDetails_Sheet1.Columns(30).Visible = False
            ' Column 32 is the blank in place of Pancounter in the Original list. Column 31,
            ' PANFlag, remains visible for both return types.
            sprTransDetails_Sheet1.Columns(32).Visible = False
        Else
            ' For revision returns, column 1 carries UpdationMode, so the combo and the column are
            ' shown together.
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            ' Columns 21 and 22 are blank literals in both lists, so they stay hidden whichever
            ' return type is loaded.
            sprTransDetails_Sheet1.Columns(21).Visible = False
            sprTransDetails_Sheet1.Columns(22).Visible = False
            ' Columns 23 to 29 are the Last* values of the revision list, and column 30,
            ' DeducteeRecNo, is shown with them.
            sprTransDetails_Sheet1.Columns(23).Visible = True
            sprTransDetails_Sheet1.Columns(24).Visible = True
            sprTransDetails_Sheet1.Columns(25).Visible = True
            sprTransDetails_Sheet1.Columns(26).Visible = True
            sprTransDetails_Sheet1.Columns(27).Visible = True
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
            sprTransDetails_Sheet1.Columns(30).Visible = True
            ' Column 32 is Pancounter in the revision list.
            sprTransDetails_Sheet1.Columns(32).Visible = True
        End If
        ' Called only after the grid is bound and laid out, so it works on the rows just loaded.
        ' It does not run when an earlier step raised an error, because the handler jumps straight
        ' to the exit.
        CalculateTDSAndChallanTotal()

' L36 is the single exit. Normal flow reaches it after the totals, and the error handler reaches
' it by Resume after its message box.
L36:
        Exit Sub
' Handles any error raised after On Error. It shows the method name and Err.Description in an
' information box, then resumes at L36, so no error is passed to the caller. Changes already made
' stay as they are: the ReturnSecCode update in the table, and the emptied grid if the failure
' came after it.
L37:
        MsgBox("Error at frmNonSalaryTDS : LoadAllTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before leaving, so the next call starts with no pending
        ' error.
        Resume L36

    End Sub

    ''' <summary>
    ''' Holds one fixed string. It lets the SqlText results live in locals named after the branch
    ''' and section combos and still be read as .Text, so the query strings above need no change in
    ''' form.
    ''' </summary>
    Private Class FilterText
        ''' <summary>
        ''' Assigned once in the constructor and read-only afterwards, so the value used in the
        ''' tests and the queries is the one captured at the start of the method.
        ''' </summary>
        Public ReadOnly Text As String

        ''' <summary>
        ''' Stores strText exactly as given; the SqlText call that produces it happens in the
        ''' caller.
        ''' </summary>
        Public Sub New(ByVal strText As String)
            Text = strText
        End Sub
    End Class

End Class
