' Loads the non-resident TDS transaction grid by turning the form's filter controls into one
' SELECT statement. LoadAllTransaction picks a column list by return type and builds a table name
' from lblFY, quoted for SQL Server or MySQL. It then works through nested choices over challan,
' section, quarter, PAN flag, branch and deductee code to pick the WHERE clause, may append a
' payment-date range, and binds the rows to sprTransDetails_Sheet1. The visibility switches after
' binding use fixed column positions, so both column lists must keep the same length and order.
' FilterText only carries the branch and section texts through the method.
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole grid on each call. It clears the rows, derives at most one query from the
    ''' current control texts, runs it through GetTable, rebinds the sheet and then calls
    ''' CalculateTDSAndChallanTotal. Passing blnPeriod = True is the only way the bounds in
    ''' mskPeriodFrom and mskPeriodTo are used; with the default False the masks are ignored even
    ''' when they hold valid dates. Nothing is returned: the results are the sheet contents, its
    ''' column visibility and the visibility of cboUpdationMode.
    ''' </summary>
    Private Sub LoadAllTransaction(Optional ByVal blnPeriod As Boolean = False)
        ' Holds the SELECT column list. Both lists built below yield 53 columns, indexes 0 to 52,
        ' and the visibility code at the end of the method addresses sheet columns by those
        ' indexes. A field added to or removed from one list must therefore be matched in the
        ' other at the same position, or every later index shifts and the wrong columns are hidden
        ' or shown.
        Dim strShowFields As String = ""


        ' Only the exact text Original selects the narrower list. Every other return type text,
        ' including an empty one, falls into the Else list, which reads the UpdationMode, Last*
        ' and Pancounter fields. The same test is repeated at the end of the method to switch
        ' column visibility, so the two places must agree on which texts count as Original.
        If cboReturnType.Text = "Original" Then
            ' Fields that only the other return types carry are replaced here by empty-string
            ' literals, so every later field keeps its index. Position 1 stands where UpdationMode
            ' would be, 28 to 34 where the seven Last* fields would be, and 37 where Pancounter
            ' would be. Counting from ID at 0, DeducteeRecNo lands at 35, PANFlag at 36 and Branch
            ' at 40 in both lists, and TaxOptOut115BAC at 51.
            strShowFields = "ID,'',DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,RateAsPer,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess," _
                        & "TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',NatureOfRemittance,AckNo15CA,GrossingUp,Country,'','','','','','','',DeducteeRecNo,PANFlag,'',ReturnSecCode,SurchargeApplicable,Branch ,EmailID,ContactNo,Address,TIN,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore,TaxOptOut115BAC,''"

        Else
            ' This list has the same 53-column shape as the Original list, but positions 1, 28 to
            ' 34 and 37 carry real fields. Positions 22, 23 and 52 are empty-string literals in
            ' both lists. Positions 22 and 23 are hidden for every return type at the end of the
            ' method, and position 52 is never touched here.
            strShowFields = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection,RateAsPer,Rate,ManualRate,AmountPaid,TDS,Surcharge,EduCess," _
                    & "TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,TagedChallanID,DeducteeCode,NatureOfPayment,'','',NatureOfRemittance,AckNo15CA,GrossingUp,Country,LastDeducteeRefNo,LastPAN,LastTDS" _
                    & ",LastSurcharge,LastEduCess,LastTotalTDSDeducted,LastTotalTDSDeposited,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch ,EmailID,ContactNo,Address,TIN,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore,TaxOptOut115BAC,''"
        End If

        ' Gets the quoted table name below. Every query branch uses it in the FROM clause, so a
        ' different lblFY text reads a different table.
        Dim tableName As String = ""
        ' Assigned by at most one branch of the nested choices below. If a combo holds a text that
        ' no Case names, such as a PAN flag text other than empty, All, Y, N or Blank, nothing
        ' assigns it. It then stays empty when the period and Order By parts are appended, and
        ' GetTable receives only those appended parts.
        Dim strSql As String = ""
        ' Replaced by the result of GetTable near the end; the instance created here is never
        ' filled or read.
        Dim dt As New DataTable
        ' Quote-safe copies of the branch and section texts used in the queries below
        Dim cboBranch As New FilterText(SqlText(Me.cboBranch.Text))
        ' These two locals take the names of the form's cboBranch and cboSection controls. From
        ' here to the end of the method, every bare cboBranch.Text or cboSection.Text reads the
        ' FilterText copy, not the control; only the Me. prefix on these two lines reaches the
        ' controls. The empty and All tests below are made against whatever SqlText returned, and
        ' that same value goes into the Branch and TDSSection clauses.
        Dim cboSection As New FilterText(SqlText(Me.cboSection.Text))

        ' blnIsMySql selects the SQL dialect for the whole method. It decides the identifier
        ' quoting here, ISNULL versus IFNULL in the Blank and untagged-challan branches, and
        ' Convert versus str_to_date in the period filter. Queries that use only plain equality
        ' tests are shared by both dialects and have no such test around them.
        If blnIsMySql = False Then
            ' SQL Server form, with square brackets around the name. With lblFY text T the table
            ' is [TDS_NonResidentTDSTransaction_T]. The label text is concatenated unchanged, so
            ' any character it holds becomes part of the identifier.
            tableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
        Else
            ' MySQL form of the same name, quoted with backticks. With lblFY text T it becomes
            ' `TDS_NonResidentTDSTransaction_T`.
            tableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
        End If


        ' Runs before anything else touches the database. The query built and run later in this
        ' method relies on whatever connection state this call leaves in place.
        CheckDatabaseConnection()

        ' Placed after the connection check and before the SELECT is built or run. Anything it
        ' needs from the connection is therefore available, and anything it does to the table
        ' happens before GetTable reads from it.
        CheckNonResidentTDSTable("")

        ' Clears the grid before the query is built. If no rows come back, or an exception from a
        ' later call ends the method early, no rows from an earlier filter remain on the sheet.
        sprTransDetails_Sheet1.RowCount = 0

        ' Loop index for the column-width pass after the data is bound.
        Dim i As Integer

        ' Top-level split on the challan combo. Index 0, the first item, and index -1, no
        ' selection, mean no challan condition, and nothing in this half mentions TagedChallanID.
        ' Index 1 and higher go to the Else half. There, index 1 asks for rows with no tagged
        ' challan, and higher indexes ask for one challan whose ID is looked up in
        ' sprChallan_Sheet1.
        If cboChallanID.SelectedIndex = 0 Or cboChallanID.SelectedIndex = -1 Then
            'Without Challan report

            Select Case cboSection.Text
                ' Section empty or All adds no TDSSection clause. Every query in this arm filters
                ' only on AssesseeNo and ReturnType plus the optional quarter, PAN flag, branch
                ' and deductee conditions. The section text tested here is the FilterText copy, so
                ' the match is made on SqlText's output.
                Case "", "All"

                    ' Quarter empty or All leaves out the Quarter clause, so rows of every quarter
                    ' in the table are returned.
                    Select Case cboQuarter.Text
                        Case "", "All"

                            ' Three PAN flag cases are handled: no filter, an exact Y or N match,
                            ' and Blank for rows whose PANFlag is null or empty. Any other text
                            ' matches none of them and leaves strSql unassigned.
                            Select Case cboPANFlag.Text
                                ' No PAN flag clause in this arm. The remaining choices, branch
                                ' and deductee code, give four possible queries.
                                Case "", "All"

                                    ' Branch comes from the FilterText copy. Empty or All leaves
                                    ' out the Branch clause; any other text becomes Branch
                                    ' ='text'. The same two-way test recurs in every arm below,
                                    ' always around the deductee test.
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        ' SelectedIndex is used directly as the DeducteeCode
                                        ' value. Index 0, the first item, and -1, no selection,
                                        ' both mean no deductee filter, while index 2 produces
                                        ' DeducteeCode=2. The value goes in unquoted, so the
                                        ' column is compared as a number, and the item order in
                                        ' the combo decides which code each entry stands for.
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Worked example with lblAssesseeNo text 7, return
                                            ' type Original and deductee index 2. The statement is
                                            ' Select <fields> From <table> Where AssesseeNo=7 And
                                            ' ReturnType='Original' And DeducteeCode=2. AssesseeNo
                                            ' is also unquoted, so the label text must be a plain
                                            ' number for the statement to parse.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            ' The broadest query in the method. It returns every
                                            ' row for the assessee and return type across all
                                            ' sections, quarters, PAN flags, branches, deductee
                                            ' codes and challans, narrowed only by the optional
                                            ' period filter appended later.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' "

                                        End If

                                    Else
                                        ' A real branch text was chosen, so both queries below add
                                        ' the Branch clause, and the deductee index again decides
                                        ' whether DeducteeCode is added.
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Branch and deductee filters together. The Branch
                                            ' value sits inside single quotes, so it is compared
                                            ' as text exactly as SqlText produced it.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " And Branch ='" & cboBranch.Text & "' "
                                        Else
                                            ' Branch only. With branch text B1 the tail is And
                                            ' ReturnType='Original' And Branch ='B1'. The space
                                            ' before = is only whitespace in the SQL text.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "

                                        End If

                                    End If
                                ' Y and N are written into the clause as they are, PANFlag ='Y' or
                                ' PANFlag ='N'. Rows whose flag is null or empty never match here;
                                ' they can be reached only through Blank.
                                Case "Y", "N"

                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' PAN flag plus deductee code, with no branch
                                            ' condition. Example with flag Y and index 3: And
                                            ' PANFlag ='Y' And DeducteeCode = 3.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' PAN flag only. Example tail for flag N: And
                                            ' ReturnType='Original' And PANFlag ='N'.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "

                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' All three optional filters that apply in this arm,
                                            ' PAN flag, branch and deductee, joined with And.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' PAN flag and branch without a deductee condition.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                ' Blank selects rows whose PANFlag is missing. Wrapping the column
                                ' in a null-replacing function lets one comparison catch both NULL
                                ' and the empty string; a plain PANFlag ='' would not match NULL
                                ' in SQL.
                                Case "Blank"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Dialect split. SQL Server's ISNULL and MySQL's
                                            ' IFNULL both return the second argument when the
                                            ' first is NULL, so the two queries select the same
                                            ' rows.
                                            If blnIsMySql = False Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' With assessee 7 and return type Original this
                                                ' yields Where AssesseeNo=7 And
                                                ' ReturnType='Original' And ISNULL(PANFlag,'') =''.
                                                ' A row with PANFlag NULL and one with PANFlag ''
                                                ' both appear; a row flagged Y does not.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' "
                                            End If
                                        End If
                                    Else
                                        ' Blank flag within one branch, split again by deductee
                                        ' code and then by dialect, giving four statements that
                                        ' differ only in these two choices.
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                ' Blank flag, branch and deductee together on SQL
                                                ' Server; the MySQL line below differs only in the
                                                ' function name.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' Blank flag limited to one branch, with no deductee
                                                ' condition.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag,'') ='' And Branch ='" & cboBranch.Text & "'   "
                                            End If
                                        End If

                                    End If
                            End Select
                        ' Any quarter text other than empty or All adds Quarter='text' directly
                        ' after AssesseeNo. The clause order differs from the no-quarter arm, but
                        ' And is commutative, so only the set of conditions matters.
                        Case Else
                            ' The same three PAN flag cases as in the no-quarter arm, each now
                            ' also carrying the Quarter clause. Unlisted flag texts again leave
                            ' strSql unassigned.
                            Select Case cboPANFlag.Text
                                Case "", "All"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Example with quarter text Q3 and deductee index 4:
                                            ' Where AssesseeNo=7 And Quarter='Q3'  And ReturnType
                                            ' ='Original' And DeducteeCode=4. The doubled spaces
                                            ' inside the string are only whitespace in the SQL.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        Else
                                            ' Quarter and return type only: every row of that
                                            ' quarter for the assessee, whatever its section,
                                            ' flag, branch or deductee code.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "'  "

                                        End If

                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Quarter, branch and deductee filters together.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        Else
                                            ' Quarter and branch, no deductee condition.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                Case "Y", "N"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Quarter with an exact PAN flag match and a deductee
                                            ' code.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                        Else
                                            ' Quarter and exact PAN flag only.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "

                                        End If

                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Quarter, PAN flag, branch and deductee code: the
                                            ' most specific query in the no-section, no-challan
                                            ' part.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  And Branch ='" & cboBranch.Text & "'  "

                                        End If

                                    End If
                                ' Blank PAN flag inside a specific quarter; null and empty flags
                                ' both match, as in the no-quarter arm.
                                Case "Blank"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                ' SQL Server variant. The space inside
                                                ' ISNULL(PANFlag ,'') is ignored by the parser.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "

                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' Quarter with blank flag and no branch or deductee
                                                ' filter, SQL Server form.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "

                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "

                                            End If
                                        End If

                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                ' Quarter, blank flag, branch and deductee on SQL
                                                ' Server.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' Quarter, blank flag and branch, SQL Server form.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "

                                            End If
                                        End If

                                    End If
                            End Select

                    End Select
                ' A specific section adds TDSSection='text', built from the FilterText copy. The
                ' arms below mirror the no-section arms one for one, with this clause placed after
                ' ReturnType.
                Case Else
                    ' Quarter split again inside the section arm: empty or All leaves out Quarter,
                    ' and any other text adds it.
                    Select Case cboQuarter.Text

                        Case "", "All"
                            Select Case cboPANFlag.Text
                                ' Section without quarter or PAN flag conditions. Branch and
                                ' deductee code choose among four queries.
                                Case "", "All"

                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Example with section text S and deductee index 1:
                                            ' Where AssesseeNo=7 And ReturnType='Original' And
                                            ' TDSSection='S' And DeducteeCode=1. Index 1 is the
                                            ' smallest value that adds the deductee clause.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Section, branch and deductee code together.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            ' Section plus branch, no deductee condition.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' "
                                        End If
                                    End If
                                ' Section with an exact Y or N PAN flag.
                                Case "Y", "N"

                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' Section and PAN flag only.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Section, PAN flag, branch and deductee code.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                ' Section with blank PAN flag; null and empty flags both match.
                                Case "Blank"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' Section and blank flag only, SQL Server form.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "
                                            End If
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                ' Section, blank flag, branch and deductee code on
                                                ' SQL Server; the MySQL line below uses IFNULL
                                                ' instead.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                            End If
                                        End If
                                    End If
                            End Select
                        ' Specific section and specific quarter: both clauses are present in every
                        ' query of this arm.
                        Case Else

                            Select Case cboPANFlag.Text
                                Case "", "All"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Example with quarter Q1, section S and deductee
                                            ' index 3: Where AssesseeNo=7 And Quarter='Q1'  And
                                            ' ReturnType ='Original' And TDSSection='S' And
                                            ' DeducteeCode= 3.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' "
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            ' Section, quarter and branch.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                ' Section, quarter and exact PAN flag.
                                Case "Y", "N"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            ' Section, quarter, PAN flag, branch and deductee:
                                            ' every filter of the no-challan half at once.
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                        Else
                                            strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                        End If
                                    End If
                                ' Section, quarter and blank PAN flag.
                                Case "Blank"
                                    If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                ' Section, quarter and blank flag only, SQL Server
                                                ' form.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' "
                                            End If
                                        End If
                                    Else
                                        If cboDeducteeCode.SelectedIndex > 0 Then
                                            If blnIsMySql = False Then
                                                ' All filters with a blank flag on SQL Server; the
                                                ' MySQL line below is the same apart from IFNULL.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            End If
                                        Else
                                            If blnIsMySql = False Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' "
                                            End If
                                        End If
                                    End If
                            End Select
                    End Select
            End Select

        Else
            ' Challan half, reached when cboChallanID.SelectedIndex is 1 or more. The section and
            ' quarter splits come first. Inside each quarter arm, the challan choice decides
            ' between untagged rows and one specific challan, before the PAN flag, branch and
            ' deductee splits used in the first half.
            Select Case cboSection.Text
                Case "", "All"
                    Select Case cboQuarter.Text
                        Case "", "All"
                            ' Index 1 selects rows not tagged to any challan. Every query in this
                            ' arm carries the TagedChallanID null-or-zero test, so each one also
                            ' needs a dialect split.
                            If cboChallanID.SelectedIndex = 1 Then
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' isnull(TagedChallanID,0) =0 treats NULL and 0
                                                    ' alike, so a row that was never tagged and one
                                                    ' whose tag is 0 are both listed. MySQL uses ifnull
                                                    ' with the same meaning. Built-in function names are
                                                    ' not case-sensitive in either dialect, so the
                                                    ' lowercase spelling is equivalent to ISNULL and
                                                    ' IFNULL.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    ' Untagged rows for the assessee and return type
                                                    ' with no other filters. Example: Where AssesseeNo=7
                                                    ' And isnull(TagedChallanID,0) =0  And
                                                    ' ReturnType='Original'.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Untagged rows narrowed by branch and deductee
                                                    ' code.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    ' Untagged rows in one branch.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' "
                                                End If
                                            End If
                                        End If
                                    ' Untagged rows with an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    ' Untagged rows with an exact PAN flag, no branch or
                                                    ' deductee condition.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                                End If
                                            End If


                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Untagged rows, PAN flag, branch and deductee.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If

                                        End If
                                    ' Untagged rows whose PAN flag is also null or empty, so two
                                    ' null-replacing tests appear in one WHERE clause.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' SQL Server uses ISNULL for both tests; the MySQL
                                                    ' line below uses IFNULL for both.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                                Else
                                                    ' The mixed-case IfNULL is the same MySQL function
                                                    ' as IFNULL, since MySQL function names ignore case.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "

                                                End If

                                            End If
                                        End If
                                End Select

                            Else
                                ' Index 2 and above: rows tagged to one challan. The ID compared
                                ' with TagedChallanID is read from the challan sheet, not taken
                                ' from the combo itself.
                                Select Case cboPANFlag.Text
                                    Case "", "All"

                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' Val(cboChallanID.Text) - 1 turns the combo text
                                                ' into a zero-based sheet row, and column 1 of that
                                                ' row supplies the challan ID. Example: text 3 gives
                                                ' Val 3 and row 2; if that cell shows 57, the clause
                                                ' is TagedChallanID =57. The cell text is inserted
                                                ' unquoted, so it is compared as a number. The combo
                                                ' texts and sheet rows must stay in step for the
                                                ' right challan to be chosen.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                ' One challan with no other optional filters. Unlike
                                                ' the untagged arm, this one has no dialect split,
                                                ' because an equality test on TagedChallanID needs
                                                ' no null handling.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' One challan with branch and deductee code.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                            End If
                                        End If
                                    ' One challan with an exact Y or N flag.
                                    Case "Y", "N"

                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' One challan with flag, branch and deductee code.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                            End If
                                        End If
                                    ' One challan with blank flag. In the specific-challan arm,
                                    ' only this PAN flag case needs the dialect split.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    ' One challan with blank flag only, SQL Server form.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "

                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If
                                        End If
                                End Select

                            End If
                        ' Specific quarter inside the challan half. The challan choice is tested
                        ' again here because it sits inside each quarter arm rather than above
                        ' them.
                        Case Else
                            ' Untagged rows within the chosen quarter.
                            If cboChallanID.SelectedIndex = 1 Then
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Example with quarter Q2 and deductee index 2:
                                                    ' Where AssesseeNo=7 And  isnull(TagedChallanID,0)
                                                    ' =0  And Quarter='Q2'  And ReturnType ='Original'
                                                    ' And DeducteeCode = 2.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode = " & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If

                                            Else
                                                If blnIsMySql = False Then
                                                    ' Untagged rows in the quarter with no flag, branch
                                                    ' or deductee condition.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Untagged rows in the quarter with branch and
                                                    ' deductee code.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If
                                        End If
                                    ' Untagged rows in the quarter with an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Untagged rows in the quarter with flag, branch and
                                                    ' deductee code.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                End If

                                            End If

                                        End If
                                    ' Untagged rows in the quarter with blank flag, again
                                    ' combining two null-replacing tests.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    ' IfNULL is again written in mixed case; it is the
                                                    ' same function as IFNULL in MySQL.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IfNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And  ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                                End If
                                            End If
                                        End If
                                End Select
                            Else
                                ' One challan within the quarter. The challan ID comes from the
                                ' same sheet lookup as in the no-quarter arm.
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' Example: challan text 1 reads row 0 of
                                                ' sprChallan_Sheet1. With quarter Q4 and deductee
                                                ' index 5, the conditions are that row's
                                                ' TagedChallanID, Quarter='Q4', ReturnType and
                                                ' DeducteeCode= 5.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' "

                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                            End If
                                        End If
                                    ' One challan in the quarter with an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'     "
                                            End If
                                        End If
                                    ' One challan in the quarter with blank flag; the dialect
                                    ' split returns for this case only.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & " "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                                End If
                                            End If
                                        End If
                                End Select
                            End If

                    End Select
                ' Specific section inside the challan half. Every query here carries TDSSection
                ' from the FilterText copy in addition to the challan condition.
                Case Else
                    Select Case cboQuarter.Text
                        Case "", "All"
                            ' Section with untagged rows and no quarter.
                            If cboChallanID.SelectedIndex = 1 Then
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Example with section S and deductee index 2: Where
                                                    ' AssesseeNo=7 And isnull(TagedChallanID,0) =0  And
                                                    ' ReturnType='Original' And TDSSection='S' And
                                                    ' DeducteeCode=2.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                End If
                                            End If
                                        End If
                                    ' Section, untagged rows and an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If
                                        End If
                                    ' Section, untagged rows and blank flag.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If
                                        End If
                                End Select
                            Else
                                ' Section with one challan looked up from the sheet.
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' Section, one challan and deductee code. Example:
                                                ' challan text 2 reads row 1, column 1 of
                                                ' sprChallan_Sheet1.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                            End If
                                        End If
                                    ' Section, one challan and an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' ANd is spelled in mixed case; SQL keywords ignore
                                                ' case, so it acts as And.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "' ANd DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "   "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                            End If
                                        End If
                                    ' Section, one challan and blank flag, with a dialect split.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And ReturnType='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   "
                                                End If
                                            End If
                                        End If
                                End Select
                            End If
                        ' Section and quarter both fixed inside the challan half, the deepest arm
                        ' of the whole set of choices.
                        Case Else
                            ' Section, quarter and untagged rows.
                            If cboChallanID.SelectedIndex = 1 Then
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    ' Example with quarter Q1, section S and deductee
                                                    ' index 1: the WHERE clause holds AssesseeNo, the
                                                    ' untagged test, Quarter='Q1', ReturnType,
                                                    ' TDSSection='S' and DeducteeCode=1.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'   And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                End If
                                            End If
                                        End If
                                    ' Section, quarter, untagged rows and an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "   "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'    "
                                                End If
                                            End If
                                        End If
                                    ' Section, quarter, untagged rows and blank flag.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And isnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ifnull(TagedChallanID,0) =0  And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'  "
                                                End If
                                            End If
                                        End If
                                End Select
                            Else
                                ' Section, quarter and one challan from the sheet lookup.
                                Select Case cboPANFlag.Text
                                    Case "", "All"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                ' Section, quarter, one challan and deductee code
                                                ' together.
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "'  "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "' And DeducteeCode =" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And Branch ='" & cboBranch.Text & "'  "
                                            End If
                                        End If
                                    ' Section, quarter, one challan and an exact PAN flag.
                                    Case "Y", "N"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "'  "
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'  And DeducteeCode= " & cboDeducteeCode.SelectedIndex.ToString & "  "
                                            Else
                                                strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And PANFlag ='" & cboPANFlag.Text & "' And Branch ='" & cboBranch.Text & "'   "
                                            End If
                                        End If
                                    ' Section, quarter, one challan and blank flag, the last
                                    ' dialect split in the set of choices.
                                    Case "Blank"
                                        If cboBranch.Text = "" Or cboBranch.Text = "All" Then
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')=''  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')=''  "
                                                End If
                                            End If
                                        Else
                                            If cboDeducteeCode.SelectedIndex > 0 Then
                                                If blnIsMySql = False Then
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'   And DeducteeCode=" & cboDeducteeCode.SelectedIndex.ToString & "  "
                                                End If
                                            Else
                                                If blnIsMySql = False Then
                                                    ' Every filter except deductee code, with a blank
                                                    ' flag, on SQL Server.
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And ISNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                                Else
                                                    strSql = "Select " & strShowFields & " From " & tableName & " Where AssesseeNo=" & lblAssesseeNo.Text & " And TagedChallanID =" & sprChallan_Sheet1.Cells(Val(cboChallanID.Text) - 1, 1).Text & " And Quarter='" & cboQuarter.Text & "'  And ReturnType ='" & cboReturnType.Text & "' And TDSSection='" & cboSection.Text & "' And IFNULL(PANFlag ,'')='' And Branch ='" & cboBranch.Text & "'    "
                                                End If
                                            End If
                                        End If
                                End Select
                            End If

                    End Select
            End Select
        End If

        ' Applied after all the choices above, so the date conditions are appended to whichever
        ' WHERE clause was picked. They begin with And and therefore need strSql to hold a WHERE
        ' already. Both masks must pass IsDate; otherwise the range is dropped without notice and
        ' the query runs without it.
        If blnPeriod Then
            'for Period Selection
            If IsDate(mskPeriodFrom.Text) = True And IsDate(mskPeriodTo.Text) = True Then
                ' PaymentDate and the mask texts are converted on both sides rather than compared
                ' as strings, because day-first date strings do not sort in date order.
                If blnIsMySql = False Then
                    ' Convert with style 103 reads dd/mm/yyyy text as smalldatetime. Both bounds
                    ' are inclusive through >= and <=, so rows dated on either bound are kept.
                    strSql = strSql & " And Convert(smalldatetime,PaymentDate,103)>= Convert(smalldatetime,'" & mskPeriodFrom.Text & "',103)  And Convert(smalldatetime,PaymentDate,103) <=Convert(smalldatetime,'" & mskPeriodTo.Text & "',103)"
                Else
                    ' MySQL counterpart using str_to_date. The same format string is used for the
                    ' column and both mask values, so both sides of each comparison are parsed the
                    ' same way.
                    strSql = strSql & " And str_to_date(PaymentDate,'%d/%m/%YYYY')>= str_to_date('" & mskPeriodFrom.Text & "','%d/%m/%YYYY')  And str_to_date(PaymentDate,'%d/%m/%YYYY') <=str_to_date('" & mskPeriodTo.Text & "','%d/%m/%YYYY')"
                End If
            End If
        End If

        ' Order By must follow every condition, so it is appended last; rows come back in
        ' ascending ID order.
        strSql = strSql & " Order By ID"
        ' GetTable runs the finished statement and supplies the DataTable that becomes the grid's
        ' source.
        dt = GetTable(strSql)
        ' The row count is set to match the table before binding.
        sprTransDetails_Sheet1.RowCount = dt.Rows.Count
        ' Binding makes the 53 selected columns the sheet's columns in select-list order, which
        ' the index-based visibility code below relies on.
        sprTransDetails_Sheet1.DataSource = dt

        ' Each column is sized to its preferred width for the new content. This runs before the
        ' visibility changes, so hidden columns are sized too.
        For i = 0 To sprTransDetails_Sheet1.ColumnCount - 1
            sprTransDetails_Sheet1.Columns(i).Width = sprTransDetails_Sheet1.Columns(i).GetPreferredWidth()
        Next


        ' Second use of the Original test; it must stay in line with the column-list choice at the
        ' top of the method.
        If cboReturnType.Text = "Original" Then
            ' cboUpdationMode is hidden together with column 1, the UpdationMode position, which
            ' holds only an empty literal for Original.
            cboUpdationMode.Visible = False
            sprTransDetails_Sheet1.Columns(1).Visible = False
            ' Columns 22 and 23 are empty literals in both lists and are hidden for every return
            ' type.
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            ' Columns 28 to 34 are the Last* positions, which hold empty literals for Original.
            sprTransDetails_Sheet1.Columns(28).Visible = False
            sprTransDetails_Sheet1.Columns(29).Visible = False
            sprTransDetails_Sheet1.Columns(30).Visible = False
            sprTransDetails_Sheet1.Columns(31).Visible = False
            sprTransDetails_Sheet1.Columns(32).Visible = False
            sprTransDetails_Sheet1.Columns(33).Visible = False
            sprTransDetails_Sheet1.Columns(34).Visible = False
            ' Column 35 holds DeducteeRecNo in both lists; it is hidden for Original and shown
            ' otherwise.
            sprTransDetails_Sheet1.Columns(35).Visible = False
            ' Column 37 is the Pancounter position, an empty literal for Original.
            sprTransDetails_Sheet1.Columns(37).Visible = False
        Else
            ' For other return types, the UpdationMode combo and its column are shown.
            cboUpdationMode.Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            ' Columns 22 and 23 stay hidden here too, since they hold empty literals in this list
            ' as well.
            sprTransDetails_Sheet1.Columns(22).Visible = False
            sprTransDetails_Sheet1.Columns(23).Visible = False
            ' Columns 28 to 35 and 37 become visible: the seven Last* fields, DeducteeRecNo and
            ' Pancounter.
            sprTransDetails_Sheet1.Columns(28).Visible = True
            sprTransDetails_Sheet1.Columns(29).Visible = True
            sprTransDetails_Sheet1.Columns(30).Visible = True
            sprTransDetails_Sheet1.Columns(31).Visible = True
            sprTransDetails_Sheet1.Columns(32).Visible = True
            sprTransDetails_Sheet1.Columns(33).Visible = True
            sprTransDetails_Sheet1.Columns(34).Visible = True
            sprTransDetails_Sheet1.Columns(35).Visible = True
            sprTransDetails_Sheet1.Columns(37).Visible = True
        End If
        ' Called after the grid is rebound and its columns set, so any values it reads from the
        ' sheet come from the rows just loaded.
        CalculateTDSAndChallanTotal()

    End Sub

    ''' <summary>
    ''' Minimal holder whose only job is to carry a string in a Text member. This lets the two
    ''' locals in LoadAllTransaction be written exactly like the combo boxes they shadow.
    ''' </summary>
    Private Class FilterText
        ''' <summary>
        ''' ReadOnly, so it is set only in the constructor. Every branch of the query choices sees
        ''' the value captured at the start of the method.
        ''' </summary>
        Public ReadOnly Text As String

        ''' <summary>
        ''' Stores the given string unchanged; the caller passes in the result of SqlText.
        ''' </summary>
        Public Sub New(ByVal strText As String)
            Text = strText
        End Sub
    End Class

End Class
