' Copies employees from the current tax year's salary TDS transaction table into
' TDS_DeducteeDetails as Form 24Q deductees, then pushes master names back onto the transactions.
' A first pass adds one master row per real PAN that is not yet stored for this assessee. A second
' pass adds one row per employee name whose PAN is blank or a placeholder and that is not yet
' stored with such a PAN. Both passes fill one DataTable shaped like the master and save it
' through UpdateDataSet, and blnIsMySql picks SQL Server or MySQL text for every statement.
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub AddDeducteeToDeducteeMaster()
        Dim strSQL As String
        Dim strSQL1 As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim strPartyPan As String
        Dim strParty As String = ""
        Dim sqlrd As SqlClient.SqlDataReader
        Dim StrTableName As String
        ' Val keeps the assessee number numeric before it is concatenated into SQL: "12abc"
        ' becomes "12", and non-numeric text becomes "0".
        Dim strAssesseeNo As String = CStr(Val(lblAssesseeNo.Text))

        CheckDatabaseConnection()

        ' The AssesseeNo=-1 filter loads the TDS_DeducteeDetails columns into dt. New rows are
        ' appended to this table, and the same select text is passed to UpdateDataSet to write
        ' them back.
        strSQL1 = "Select * From TDS_DeducteeDetails " &
                "Where AssesseeNo=-1"
        dt = GetTable(strSQL1)

        ' The SQL Server branch quotes names with brackets and uses ISNULL. The MySQL branch uses
        ' backticks, IFNULL, MySqlText and a MySQL reader.
        If Not blnIsMySql Then
            ' Each tax year has its own transaction table, named by suffixing strTaxYear.
            StrTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            ' This picks rows of the chosen quarter and return type whose PAN is real (not blank,
            ' PANAPPLIED, PANNOTAVBL or PANINVALID) and is not already a 24Q PAN for this
            ' assessee. DISTINCT still returns several rows for one PAN if its name or PANFlag
            ' differs.
            strSQL = "Select Distinct PAN, EmployeeName,PANFlag From " & StrTableName &
                    "Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" &
                    " And PAN NOT IN( " &
                    " Select Distinct PAN From TDS_DeducteeDetails" &
                    " Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" &
                    " And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            sqlrd = GetReader(strSQL)
            Do While sqlrd.Read = True
                strPartyPan = sqlrd.Item("PAN")
                ' Because results are ordered by PAN, comparing with the previous PAN keeps only
                ' the first row of each PAN. The empty starting value never matches, since empty
                ' PANs are filtered out.
                If strPartyPan <> strParty Then
                    dr = dt.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("DeducteeName") = sqlrd.Item("EmployeeName")
                    dr("PAN") = strPartyPan
                    dr("Address1") = ""
                    dr("Address2") = ""
                    dr("Address3") = ""
                    dr("FormNo") = "24Q"
                    dr("Pin") = ""
                    dr("DeducteeID") = ""
                    ' Mid is 1-based, so this reads the fourth PAN character. For example, a PAN
                    ' whose fourth character is P gets Status Individual. G, unlisted letters, and
                    ' PANs shorter than four characters leave Status empty.
                    Select Case Mid(strPartyPan, 4, 1)
                        Case "A"
                            dr("Status") = "AOP"
                        Case "B"
                            dr("Status") = "BOI"
                        Case "C"
                            dr("Status") = "Private Company"
                        Case "F"
                            dr("Status") = "Firm"
                        Case "G"
                            dr("Status") = ""
                        Case "H"
                            dr("Status") = "HUF"
                        Case "L"
                            dr("Status") = "Local Authority"
                        Case "J"
                            dr("Status") = "Artificial Juridical Person"
                        Case "P"
                            dr("Status") = "Individual"
                        Case "T"
                            dr("Status") = "AOP (Trusts)"
                        Case Else
                            dr("Status") = ""
                    End Select
                    dr("Sex") = ""
                    dr("DOB") = ""
                    dr("Designation") = ""
                    dr("JoiningDate") = ""
                    dr("LeavingDate") = ""
                    dr("Branch") = ""
                    dr("ResStatus") = "Resident"
                    ' A null PANFlag is treated as "", so only an explicit "Y" marks the PAN as
                    ' verified.
                    If IIf(IsDBNull(sqlrd.Item("PANFlag")) = True, "", sqlrd.Item("PANFlag")) = "Y" Then
                        dr("PANVerified") = 1
                    Else
                        dr("PANVerified") = 0
                    End If
                    dt.Rows.Add(dr)
                End If
                ' This updates the tracking value on every row, including skipped duplicates.
                strParty = strPartyPan
            Loop
            sqlrd.Close()
        Else
            StrTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
            ' This has the same selection as the SQL Server query, with text escaped for MySQL.
            strSQL = "Select Distinct PAN, EmployeeName,PANFlag From " & StrTableName &
                    "Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & MySqlText(cboQuarter.Text) & "' And ReturnType='" & MySqlText(cboReturnType.Text) & "'" &
                    " And PAN NOT IN( " &
                    " Select Distinct PAN From TDS_DeducteeDetails" &
                    " Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" &
                    " And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            Dim sqlrdMysql As MySql.Data.MySqlClient.MySqlDataReader
            sqlrdMysql = GetReaderMysql(strSQL)
            Do While sqlrdMysql.Read = True
                strPartyPan = sqlrdMysql.Item("PAN")
                ' The same first-row-per-PAN rule applies, and it relies on the ORDER BY PAN.
                If strPartyPan <> strParty Then
                    dr = dt.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("DeducteeName") = sqlrdMysql.Item("EmployeeName")
                    dr("PAN") = strPartyPan
                    dr("Address1") = ""
                    dr("Address2") = ""
                    dr("Address3") = ""
                    dr("FormNo") = "24Q"
                    dr("Pin") = ""
                    dr("DeducteeID") = ""
                    Select Case Mid(strPartyPan, 4, 1)
                        Case "A"
                            dr("Status") = "AOP"
                        Case "B"
                            dr("Status") = "BOI"
                        Case "C"
                            dr("Status") = "Private Company"
                        Case "F"
                            dr("Status") = "Firm"
                        Case "G"
                            dr("Status") = ""
                        Case "H"
                            dr("Status") = "HUF"
                        Case "L"
                            dr("Status") = "Local Authority"
                        Case "J"
                            dr("Status") = "Artificial Juridical Person"
                        Case "P"
                            dr("Status") = "Individual"
                        Case "T"
                            dr("Status") = "AOP (Trusts)"
                        Case Else
                            dr("Status") = ""
                    End Select
                    dr("Sex") = ""
                    dr("DOB") = ""
                    dr("Designation") = ""
                    dr("JoiningDate") = ""
                    dr("LeavingDate") = ""
                    dr("Branch") = ""
                    dr("ResStatus") = "Resident"
                    If IIf(IsDBNull(sqlrdMysql.Item("PANFlag")) = True, "", sqlrdMysql.Item("PANFlag")) = "Y" Then
                        dr("PANVerified") = 1
                    Else
                        dr("PANVerified") = 0
                    End If
                    dt.Rows.Add(dr)
                End If
                strParty = strPartyPan
            Loop
            sqlrdMysql.Close()
        End If

        ' This saves the real-PAN deductees. AcceptChanges then marks these rows Unchanged, so
        ' only rows added by the second pass carry the Added state when dt is saved again.
        UpdateDataSet(strSQL1, dt)
        dt.AcceptChanges()

        Dim strDeductee As String
        Dim strDeducteeT As String

        strDeductee = ""
        strDeducteeT = ""

        If Not blnIsMySql Then
            StrTableName = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
            ' Placeholder PANs can be shared by many employees, so this pass matches by
            ' EmployeeName instead of PAN. It skips names already stored in the master with a
            ' blank or placeholder PAN.
            strSQL = "Select Distinct EmployeeName,PAN From " & StrTableName & " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" &
                " And EmployeeName NOT IN( " &
                " Select Distinct DeducteeName From TDS_DeducteeDetails" &
                " Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" &
                " And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "
            Dim sqlrd1 As SqlClient.SqlDataReader
            sqlrd1 = GetReader(strSQL)
            Do While sqlrd1.Read = True
                strDeductee = IIf(IsDBNull(sqlrd1.Item("EmployeeName")) = True, "", sqlrd1.Item("EmployeeName"))
                ' Ordered by name, this keeps the first row of each name when one name has several
                ' placeholder PANs. A null name becomes "", which equals the starting value, so it
                ' is never added.
                If strDeductee <> strDeducteeT Then
                    dr = dt.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("DeducteeName") = strDeductee
                    ' The placeholder PAN text (or "" for null) is stored as is. Status stays
                    ' empty and PANVerified is 0.
                    dr("PAN") = IIf(IsDBNull(sqlrd1.Item("PAN")) = True, "", sqlrd1.Item("PAN"))
                    dr("Address1") = ""
                    dr("Address2") = ""
                    dr("Address3") = ""
                    dr("FormNo") = "24Q"
                    dr("Pin") = ""
                    dr("DeducteeID") = ""
                    dr("Status") = ""
                    dr("Sex") = ""
                    dr("DOB") = ""
                    dr("Designation") = ""
                    dr("JoiningDate") = ""
                    dr("LeavingDate") = ""
                    dr("Branch") = ""
                    dr("ResStatus") = "Resident"
                    dr("PANVerified") = 0
                    dt.Rows.Add(dr)
                End If
                strDeducteeT = strDeductee
            Loop
            sqlrd1.Close()
        Else
            StrTableName = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
            ' This is the MySQL form of the name-based selection above.
            strSQL = "Select Distinct EmployeeName,PAN From " & StrTableName & " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & MySqlText(cboQuarter.Text) & "' And ReturnType='" & MySqlText(cboReturnType.Text) & "'" &
                " And EmployeeName NOT IN( " &
                " Select Distinct DeducteeName From TDS_DeducteeDetails" &
                " Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" &
                " And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "
            Dim sqlrd1Mysql As MySql.Data.MySqlClient.MySqlDataReader
            sqlrd1Mysql = GetReaderMysql(strSQL)
            Do While sqlrd1Mysql.Read = True
                strDeductee = IIf(IsDBNull(sqlrd1Mysql.Item("EmployeeName")) = True, "", sqlrd1Mysql.Item("EmployeeName"))
                If strDeductee <> strDeducteeT Then
                    dr = dt.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("DeducteeName") = strDeductee
                    dr("PAN") = IIf(IsDBNull(sqlrd1Mysql.Item("PAN")) = True, "", sqlrd1Mysql.Item("PAN"))
                    dr("Address1") = ""
                    dr("Address2") = ""
                    dr("Address3") = ""
                    dr("FormNo") = "24Q"
                    dr("Pin") = ""
                    dr("DeducteeID") = ""
                    dr("Status") = ""
                    dr("Sex") = ""
                    dr("DOB") = ""
                    dr("Designation") = ""
                    dr("JoiningDate") = ""
                    dr("LeavingDate") = ""
                    dr("Branch") = ""
                    dr("ResStatus") = "Resident"
                    dr("PANVerified") = 0
                    dt.Rows.Add(dr)
                End If
                strDeducteeT = strDeductee
            Loop
            sqlrd1Mysql.Close()
        End If

        ' This writes the placeholder-PAN deductees added since the previous AcceptChanges.
        UpdateDataSet(strSQL1, dt)
        dt.AcceptChanges()

        'UPDATE DEDUCTEE NAME IF CHNAGED IN ASSESSMENT YEAR

        Dim StrTable_DeducteeName As String

        ' StrTableName still holds the quoted transaction table set by the second pass, so the
        ' update below targets the same tax-year table.
        StrTable_DeducteeName = "TDS_DeducteeDetails"

        If Not blnIsMySql Then
            ' This overwrites the transaction EmployeeName with the master DeducteeName wherever
            ' both rows share this assessee and the same real PAN, the names differ, and the
            ' master row is 24Q. Rows with blank or placeholder PANs are never renamed.
            strSQL = "UPDATE " & StrTableName &
                    " SET " & StrTableName & ".EmployeeName = " & StrTable_DeducteeName & ".DeducteeName" &
                    " FROM " & StrTableName &
                    " INNER JOIN " & StrTable_DeducteeName &
                    " ON ISNULL(" & StrTableName & ".PAN,'') = ISNULL(" & StrTable_DeducteeName & ".PAN,'')" &
                    " AND " & StrTableName & ".AssesseeNo = " & StrTable_DeducteeName & ".AssesseeNo" &
                    " WHERE " & StrTableName & ".AssesseeNo = " & strAssesseeNo &
                    " AND " & StrTable_DeducteeName & ".AssesseeNo = " & strAssesseeNo &
                    " AND ISNULL(" & StrTableName & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" &
                    " AND ISNULL(" & StrTable_DeducteeName & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" &
                    " AND ISNULL(" & StrTableName & ".EmployeeName,'') <> ISNULL(" & StrTable_DeducteeName & ".DeducteeName,'')" &
                    " AND " & StrTable_DeducteeName & ".FormNo = '24Q'"
        Else
            ' MySQL has no UPDATE…FROM, so this uses a multi-table UPDATE with aliases. The
            ' assessee filters sit in the JOIN condition, which gives the same result for an inner
            ' join.
            strSQL = "UPDATE " & StrTableName & " A " &
                    "JOIN " & StrTable_DeducteeName & " B " &
                    "ON IFNULL(A.PAN,'') = IFNULL(B.PAN,'') " &
                    "AND A.AssesseeNo = B.AssesseeNo " &
                    "AND A.AssesseeNo = " & strAssesseeNo & " " &
                    "AND B.AssesseeNo = " & strAssesseeNo & " " &
                    "SET A.EmployeeName = B.DeducteeName " &
                    "WHERE IFNULL(A.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                    "AND IFNULL(B.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                    "AND IFNULL(A.EmployeeName,'') <> IFNULL(B.DeducteeName,'') " &
                    "AND B.FormNo = '24Q'"
        End If
        RunSql(strSQL)

        ' This is called last, after both inserts and the name update have run.
        LoadDeducteeMaster()

    End Sub

    ''' <summary>
    ''' Backslashes are doubled as well as single quotes, because MySQL string literals treat
    ''' backslash as an escape. For example, O'Neil\ becomes O''Neil\\.
    ''' </summary>
    Private Function MySqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

End Class
