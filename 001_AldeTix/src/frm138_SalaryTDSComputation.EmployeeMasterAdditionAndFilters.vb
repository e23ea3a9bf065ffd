' Keeps the 24Q deductee master in step with the yearly salary transaction table for the current
' assessee, and reloads the form's data when a filter combo changes.
' AddDeducteeToDeducteeMasterSal adds missing employees in two passes: first those with a real
' PAN, then those with a blank or placeholder PAN, matched by name. Each pass is saved through
' UpdateDataSet before the next one starts. It then copies master names back onto salary rows that
' share a PAN, and reloads the master. Every query has a SQL Server form and a MySQL form, chosen
' by blnIsMySql. The combo handlers do nothing while blnFormLoad is set; the others reload data
' through LoadChallanDetails and LoadAllTransaction.
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.Math
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds new 24Q rows for TDS_DeducteeDetails from the salary table named by strTaxYear, saves
    ''' them, then overwrites salary EmployeeName with the master DeducteeName for each matching
    ''' PAN. The name sync runs after both inserts, so it also sees rows this call has just added;
    ''' those already carry the salary name and are left as they are.
    ''' </summary>
    Private Sub AddDeducteeToDeducteeMasterSal()
        Dim strSql, strCriteria As String
        Dim obj_DataSet As New DataSet
        Dim obj_DataTable As New DataTable
        Dim obj_DataRow As DataRow
        Dim blnFound As Boolean
        Dim dr As SqlDataReader
        Dim drMySql As MySql.Data.MySqlClient.MySqlDataReader
        Dim strPreviousPAN As String = ""
        ' Val followed by CStr turns the label into a numeric string, so label text that isn't a
        ' number becomes "0" and every filter below then targets AssesseeNo 0.
        Dim strAssesseeNo As String = CStr(Val(lblAssesseeNo.Text))
        ' Doubling single quotes keeps any quote in the return type inside the SQL string literal
        ' it is placed in.
        Dim strReturnType As String = Replace(cboReturnType.Text, "'", "''")

        ' Makes sure the connection is up before GetTable and the readers use it.
        DataGateway.CheckDatabaseConnection()

        ' AssesseeNo -1 is used to fetch the master's columns with no rows; new rows are added to
        ' this table, and the same statement is passed to UpdateDataSet to write them back.
        strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        obj_DataTable = GetTable(strSql)

        Dim strSalaryTable As String

        If blnIsMySql = False Then
            ' SQL Server form: the per-year table name is quoted with brackets.
            strSalaryTable = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
            'PAN not in master table
            strSql = "Select Distinct PAN, EmployeeName,PANFlag From " & strSalaryTable & "Where AssesseeNo =" & strAssesseeNo & " And ReturnType='" & strReturnType & "' And PAN NOT IN( " & vbCrLf & _
                        " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            ' Returns distinct (PAN, EmployeeName, PANFlag) rows for real PANs, meaning not blank
            ' and none of the three placeholder values, that have no 24Q master row yet, ordered
            ' by PAN. Distinct covers all three columns, so one PAN can come back several times
            ' with different names or flags.
            dr = GetReader(strSql)

            While dr.Read
                ' Because the rows are sorted by PAN, comparing with the previous PAN keeps only
                ' the first row the reader returns for each PAN. For example, rows (X, "EMP A", Y)
                ' then (X, "Emp A", N) give a single master row named "EMP A" with PANVerified 1.
                If dr("PAN") <> strPreviousPAN Then

                    obj_DataRow = obj_DataTable.NewRow
                    ' Stored as the numeric Val of the label, while the queries use the string
                    ' form of the same value.
                    obj_DataRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    obj_DataRow("DeducteeName") = dr("EmployeeName")
                    obj_DataRow("PAN") = dr("PAN")
                    obj_DataRow("Address1") = ""
                    obj_DataRow("Address2") = ""
                    obj_DataRow("Address3") = ""
                    obj_DataRow("FormNo") = "24Q"
                    obj_DataRow("Pin") = ""
                    obj_DataRow("DeducteeID") = ""

                    ' Mid is 1-based, so the fourth character of the PAN picks the Status text.
                    ' "G" and any letter not listed leave Status empty.
                    Select Case Mid(dr("PAN"), 4, 1)
                        Case "A"
                            obj_DataRow("Status") = "AOP"
                        Case "B"
                            obj_DataRow("Status") = "BOI"
                        Case "C"
                            obj_DataRow("Status") = "Private Company"
                        Case "F"
                            obj_DataRow("Status") = "Firm"
                        Case "G"
                            obj_DataRow("Status") = ""
                        Case "H"
                            obj_DataRow("Status") = "HUF"
                        Case "L"
                            obj_DataRow("Status") = "Local Authority"
                        Case "J"
                            obj_DataRow("Status") = "Artificial Juridical Person"
                        Case "P"
                            obj_DataRow("Status") = "Individual"
                        Case "T"
                            obj_DataRow("Status") = "AOP (Trusts)"
                        Case Else
                            obj_DataRow("Status") = ""
                    End Select

                    ' The salary table supplies none of these columns, so they get empty strings
                    ' and a fixed "Resident".
                    obj_DataRow("Sex") = ""
                    obj_DataRow("DOB") = ""
                    obj_DataRow("Designation") = ""
                    obj_DataRow("JoiningDate") = ""
                    obj_DataRow("LeavingDate") = ""
                    obj_DataRow("Branch") = ""
                    obj_DataRow("ResStatus") = "Resident"
                    ' A null PANFlag is treated as empty, so only a flag equal to "Y" sets
                    ' PANVerified to 1; anything else gives 0.
                    If IIf(IsDBNull(dr("PANFlag")) = True, "", dr("PANFlag")) = "Y" Then
                        obj_DataRow("PANVerified") = 1
                    Else
                        obj_DataRow("PANVerified") = 0
                    End If
                    obj_DataTable.Rows.Add(obj_DataRow)
                End If
                ' Updated on every row, skipped duplicates included, so the check above always
                ' compares against the row just read.
                strPreviousPAN = dr("PAN")
            End While
            ' The reader is closed before the table is saved and before the next query is run.
            dr.Close()
        Else
            ' MySQL form: the same per-year table name is quoted with backticks.
            strSalaryTable = "`TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
            'PAN not in master table
            strSql = "Select Distinct PAN, EmployeeName,PANFlag From " & strSalaryTable & "Where AssesseeNo =" & strAssesseeNo & " And ReturnType='" & strReturnType & "' And PAN NOT IN( " & vbCrLf & _
                        " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            ' Same selection as the SQL Server query, with IFNULL in place of ISNULL.
            drMySql = GetReaderMysql(strSql)

            While drMySql.Read
                ' Same keep-the-first-row-per-PAN rule as the SQL Server branch.
                If drMySql("PAN") <> strPreviousPAN Then

                    obj_DataRow = obj_DataTable.NewRow
                    obj_DataRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    obj_DataRow("DeducteeName") = drMySql("EmployeeName")
                    obj_DataRow("PAN") = drMySql("PAN")
                    obj_DataRow("Address1") = ""
                    obj_DataRow("Address2") = ""
                    obj_DataRow("Address3") = ""
                    obj_DataRow("FormNo") = "24Q"
                    obj_DataRow("Pin") = ""
                    obj_DataRow("DeducteeID") = ""

                    ' Same fourth-character Status mapping as above.
                    Select Case Mid(drMySql("PAN"), 4, 1)
                        Case "A"
                            obj_DataRow("Status") = "AOP"
                        Case "B"
                            obj_DataRow("Status") = "BOI"
                        Case "C"
                            obj_DataRow("Status") = "Private Company"
                        Case "F"
                            obj_DataRow("Status") = "Firm"
                        Case "G"
                            obj_DataRow("Status") = ""
                        Case "H"
                            obj_DataRow("Status") = "HUF"
                        Case "L"
                            obj_DataRow("Status") = "Local Authority"
                        Case "J"
                            obj_DataRow("Status") = "Artificial Juridical Person"
                        Case "P"
                            obj_DataRow("Status") = "Individual"
                        Case "T"
                            obj_DataRow("Status") = "AOP (Trusts)"
                        Case Else
                            obj_DataRow("Status") = ""
                    End Select

                    obj_DataRow("Sex") = ""
                    obj_DataRow("DOB") = ""
                    obj_DataRow("Designation") = ""
                    obj_DataRow("JoiningDate") = ""
                    obj_DataRow("LeavingDate") = ""
                    obj_DataRow("Branch") = ""
                    obj_DataRow("ResStatus") = "Resident"
                    ' Null or non-"Y" flags give PANVerified 0, as in the other branch.
                    If IIf(IsDBNull(drMySql("PANFlag")) = True, "", drMySql("PANFlag")) = "Y" Then
                        obj_DataRow("PANVerified") = 1
                    Else
                        obj_DataRow("PANVerified") = 0
                    End If
                    obj_DataTable.Rows.Add(obj_DataRow)
                End If
                ' Tracks the last PAN read so that later rows with the same PAN are skipped.
                strPreviousPAN = drMySql("PAN")
            End While
            drMySql.Close()
        End If

        ' Saves the first pass. AcceptChanges then marks those rows unchanged, so the second save
        ' below of this same table only picks up the rows added after this point.
        strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        UpdateDataSet(strSql, obj_DataTable)
        obj_DataTable.AcceptChanges()

        ' Holds the last employee name read, used to skip consecutive repeats in the second pass.
        Dim strPreviousName As String = ""
        Dim strName As String

        If blnIsMySql = False Then

            ' Second pass covers employees whose PAN is blank or a placeholder. A PAN can't
            ' identify them, so they are matched by name: a name already in the 24Q master with
            ' such a PAN is skipped. Results are sorted by EmployeeName so that duplicates sit
            ' next to each other.
            strSql = "Select Distinct EmployeeName,PAN From " & strSalaryTable & " Where AssesseeNo =" & strAssesseeNo & " And ReturnType='" & strReturnType & "' And EmployeeName NOT IN( " & vbCrLf & _
                        " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "

            dr = GetReader(strSql)

            While dr.Read
                ' A null name becomes "" so the comparison with the previous name works. Repeats
                ' of one name with different placeholder PANs collapse to the first row returned.
                strName = IIf(IsDBNull(dr("EmployeeName")), "", dr("EmployeeName"))
                If strName <> strPreviousName Then

                    obj_DataRow = obj_DataTable.NewRow
                    obj_DataRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    obj_DataRow("DeducteeName") = strName
                    ' Keeps the placeholder text, for example "PANNOTAVBL", or "" when the PAN is
                    ' null.
                    obj_DataRow("PAN") = IIf(IsDBNull(dr("PAN")), "", dr("PAN"))
                    obj_DataRow("Address1") = ""
                    obj_DataRow("Address2") = ""
                    obj_DataRow("Address3") = ""
                    obj_DataRow("FormNo") = "24Q"
                    obj_DataRow("Pin") = ""
                    obj_DataRow("DeducteeID") = ""
                    ' There is no real PAN to read a letter from, so Status stays empty and
                    ' PANVerified is 0.
                    obj_DataRow("Status") = ""
                    obj_DataRow("Sex") = ""
                    obj_DataRow("DOB") = ""
                    obj_DataRow("Designation") = ""
                    obj_DataRow("JoiningDate") = ""
                    obj_DataRow("LeavingDate") = ""
                    obj_DataRow("Branch") = ""
                    obj_DataRow("ResStatus") = "Resident"
                    obj_DataRow("PANVerified") = 0
                    obj_DataTable.Rows.Add(obj_DataRow)
                End If
                ' Set for every row so that only the first of each run of equal names is added.
                strPreviousName = strName

            End While

            dr.Close()
        Else
            ' MySQL version of the name-based selection, using IFNULL.
            strSql = "Select Distinct EmployeeName,PAN From " & strSalaryTable & " Where AssesseeNo =" & strAssesseeNo & " And ReturnType='" & strReturnType & "' And EmployeeName NOT IN( " & vbCrLf & _
                        " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "
            drMySql = GetReaderMysql(strSql)
            While drMySql.Read
                strName = IIf(IsDBNull(drMySql("EmployeeName")), "", drMySql("EmployeeName"))
                ' Same first-row-per-name rule as the SQL Server branch.
                If strName <> strPreviousName Then

                    obj_DataRow = obj_DataTable.NewRow
                    obj_DataRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    obj_DataRow("DeducteeName") = strName
                    ' A null PAN is stored as "", and placeholder values are kept as they are.
                    obj_DataRow("PAN") = IIf(IsDBNull(drMySql("PAN")), "", drMySql("PAN"))
                    obj_DataRow("Address1") = ""
                    obj_DataRow("Address2") = ""
                    obj_DataRow("Address3") = ""
                    obj_DataRow("FormNo") = "24Q"
                    obj_DataRow("Pin") = ""
                    obj_DataRow("DeducteeID") = ""
                    obj_DataRow("Status") = ""
                    obj_DataRow("Sex") = ""
                    obj_DataRow("DOB") = ""
                    obj_DataRow("Designation") = ""
                    obj_DataRow("JoiningDate") = ""
                    obj_DataRow("LeavingDate") = ""
                    obj_DataRow("Branch") = ""
                    obj_DataRow("ResStatus") = "Resident"
                    obj_DataRow("PANVerified") = 0
                    obj_DataTable.Rows.Add(obj_DataRow)
                End If
                ' Tracks the last name read, including names that were skipped.
                strPreviousName = strName

            End While
            drMySql.Close()
        End If

        ' Saves only the second-pass rows, because the first pass was already accepted.
        strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        UpdateDataSet(strSql, obj_DataTable)
        obj_DataTable.AcceptChanges()

        'update deductee name as existing master table name
        Dim strDedcuteeMasterTable As String
        ' The master table name is held in a variable so it can be repeated in both UPDATE
        ' statements.
        strDedcuteeMasterTable = "TDS_DeducteeDetails"
        If blnIsMySql = False Then
            ' T-SQL UPDATE...FROM: for this assessee, every salary row with a real PAN that
            ' matches a 24Q master row with the same PAN but a different name gets the master's
            ' DeducteeName. For example, salary "Emp A" with master "EMP A" becomes "EMP A". Rows
            ' of every return type for the assessee are covered.
            strSql = "UPDATE " & strSalaryTable _
                  & " SET " & strSalaryTable & ".EmployeeName = " & strDedcuteeMasterTable & ".DeducteeName " _
                  & " FROM " & strSalaryTable & " INNER JOIN " & strDedcuteeMasterTable _
                  & " ON ISNULL(" & strSalaryTable & ".PAN,'')= ISNULL(" & strDedcuteeMasterTable & ".PAN,'') AND " & strSalaryTable & ".AssesseeNo = " & strDedcuteeMasterTable & ".AssesseeNo" _
                  & " WHERE " & strSalaryTable & ".AssesseeNo = " & strAssesseeNo _
                  & " AND " & strDedcuteeMasterTable & ".AssesseeNo = " & strAssesseeNo _
                  & " AND ISNULL(" & strSalaryTable & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                  & " AND ISNULL(" & strDedcuteeMasterTable & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                  & " AND ISNULL(" & strSalaryTable & ".EmployeeName,'') <> ISNULL(" & strDedcuteeMasterTable & ".DeducteeName,'') " _
                  & " AND " & strDedcuteeMasterTable & ".FormNo = '24Q'"
            RunSql(strSql)
        Else
            ' MySQL multi-table UPDATE with aliases A (salary) and B (master). The assessee
            ' conditions sit in the join rather than the WHERE clause, which filters the same way
            ' for an inner join.
            strSql = "UPDATE " & strSalaryTable & " A JOIN " & strDedcuteeMasterTable & " B ON IFNULL(A.PAN,'') = IFNULL(B.PAN,'') AND A.AssesseeNo = B.AssesseeNo AND A.AssesseeNo = " & strAssesseeNo & " AND B.AssesseeNo = " & strAssesseeNo & " SET A.EmployeeName = B.DeducteeName WHERE IFNULL(A.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND IFNULL(B.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND IFNULL(A.EmployeeName,'') <> IFNULL(B.DeducteeName,'') AND B.FormNo = '24Q'"
            RunSql(strSql)
        End If

        ' Reloads the master so the rows just inserted and the renamed entries are shown.
        LoadDeducteeMaster()

    End Sub

    ''' <summary>
    ''' Checks whether the period dates still equal the default range for the selected quarter.
    ''' Index 0 is the full year and 1 to 4 are the quarters. The start years and the first three
    ''' quarter end years come from the first four characters of lblFY; quarter 4 and the full-year
    ''' end use its last four.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged

        ' Skips the reload while the form is still loading and setting combo values.
        If blnFormLoad = True Then Exit Sub
        Dim blnDateChange As Boolean
        ' An index outside 0 to 4, such as -1 when nothing is selected, leaves blnDateChange
        ' False.
        Select Case cboQuarter.SelectedIndex

            Case 0
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 2

                If mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
        End Select
        ' Passes True only when the user has edited the dates away from the quarter's default
        ' range.
        LoadAllTransaction(blnDateChange)
    End Sub

    ''' <summary>
    ''' Uses the same default-range test as the challan handler, so changing the PAN flag filter
    ''' reloads transactions and keeps any custom date range.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPANFlag.SelectedIndexChanged

        ' Ignored during form load, like the other filter handlers.
        If blnFormLoad = True Then Exit Sub
        Dim blnDateChange As Boolean
        ' Index 0 means the whole year; the other indexes are quarters 1 to 4 of lblFY.
        Select Case cboQuarter.SelectedIndex

            Case 0
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnDateChange = False
                Else
                    blnDateChange = True
                End If
        End Select
        ' True when the entered period differs from the selected quarter's default dates.
        LoadAllTransaction(blnDateChange)
    End Sub

    ''' <summary>
    ''' Resets the period dates to the selected quarter's default range, so the reload below passes
    ''' False. Quarters 1 to 4 show the import button; index 0 leaves its visibility as it is.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged

        If blnFormLoad = True Then Exit Sub
        Select Case cboQuarter.SelectedIndex
            Case 0
                ' Full year: starts with the first year in lblFY and ends with the last.
                mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
            Case 1
                btnImportTextFile.Visible = True

                mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)
            Case 2
                btnImportTextFile.Visible = True
                mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4)
            Case 3
                btnImportTextFile.Visible = True
                mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4)
                mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4)
            Case 4
                btnImportTextFile.Visible = True
                ' Quarter 4 falls in the second year of lblFY, so both of its dates use the
                ' right-hand four characters.
                mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4)
                mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
        End Select
        ' The previous acknowledgement number is cleared on every quarter change, before deductor
        ' info is reloaded.
        txtPreviousAckNo.Text = ""
        ' Deductor info, challans and transactions are reloaded in this order for the new quarter.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' A branch change reloads challans and transactions. It passes False even if the dates were
    ''' edited.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub

        LoadChallanDetails()
        LoadAllTransaction(False)

    End Sub

    ''' <summary>
    ''' "Original" hides the fields that are shown for any other return type: the extra grid
    ''' columns, receipt numbers, consolidated hash and updation mode. It shows the previous-period
    ''' acknowledgement instead. Any other text, an empty one included, does the reverse.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged

        If blnFormLoad = True Then Exit Sub
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprChallan_Sheet1.Columns(2).Visible = False
            lblOriginalReceiptNo.Visible = False
            txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False
            txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False
            lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False
            cboUpdationMode.Visible = False
            lblPreviousPeriodAck.Visible = True
            txtPreviousAckNo.Visible = True
        Else
            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            lblOriginalReceiptNo.Visible = True
            txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True
            txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True
            lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True
            cboUpdationMode.Visible = True
            lblPreviousPeriodAck.Visible = False
            txtPreviousAckNo.Visible = False
        End If

        ' Reloads everything after switching the fields, because the queries above filter on
        ' cboReturnType.Text.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)

    End Sub

End Class
