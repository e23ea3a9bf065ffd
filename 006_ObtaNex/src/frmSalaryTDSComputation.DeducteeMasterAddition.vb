' Copies the salary deductees of the chosen assessee, quarter and return type from the
' per-financial-year salary TDS transaction table into the deductee master as Form 24Q rows, then
' pushes the master's names back onto those transactions. Every step has one branch for SQL Server
' and one for MySQL, picked by GalreRen_TDS.blnIsMySql. The first pass adds employees with a
' usable PAN that the master lacks. The second adds employees whose PAN is blank or a placeholder
' code, matched by name. Both passes append to one DataTable that is saved and accepted between
' passes, and the form's deductee master is reloaded at the end.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub AddDeducteeToDeducteeMaster()

        Dim strSQL As String
        Dim myrs As SqlDataReader
        Dim mydrsql As MySqlDataReader

        'check DB is open
        DataGateway.CheckDatabaseConnection()

        'declare variables
        Dim myTable As DataTable = New DataTable
        Dim PANOLD As String = ""
        Dim PANNEW As String

        'values used in the queries
        Dim strAssesseeNo As String = CStr(Val(lblAssesseeNo.Text))
        ' Apostrophes are doubled so the combo text stays inside its single-quoted SQL literal.
        Dim strQuarter As String = cboQuarter.Text.Replace("'", "''")
        Dim strReturnType As String = cboReturnType.Text.Replace("'", "''")
        ' Closing brackets and backticks are removed because they delimit the year-specific table
        ' name in SQL Server and MySQL.
        Dim strFY As String = lblFY.Text.Replace("]", "").Replace("`", "")

        ' This query gives the master's column layout for myTable; the rows built below are added
        ' to that table and saved through the same query text in UpdateDataSet.
        Dim mySQL As String = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        myTable = Connect.GetTable(mySQL)

        Dim newRow As DataRow

        Dim FYTable As String
        If GalreRen_TDS.blnIsMySql = False Then
            FYTable = "[TDS_SalaryTDSTransaction_" & strFY & "]"
            ' PANs already in the master for this assessee under 24Q are left out, as are blank
            ' and placeholder PANs. Distinct covers PAN, name and flag together, so one PAN can
            ' return several rows, and ordering by PAN puts them next to each other for the check
            ' below.
            strSQL = "Select Distinct PAN, EmployeeName,PANFlag From " & FYTable & "Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "' And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            myrs = Connect.GetReader(strSQL)
            Do While myrs.Read()
                PANNEW = myrs("PAN")
                ' Only the first row of each PAN run is added. With rows (P1, "Name A", "Y") then
                ' (P1, "Name B", null), one master row is made with "Name A" and PANVerified 1,
                ' and the second row is skipped.
                If PANNEW <> PANOLD Then
                    newRow = myTable.NewRow()
                    newRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    newRow("DeducteeName") = myrs("EmployeeName")
                    newRow("PAN") = PANNEW
                    newRow("Address1") = ""
                    newRow("Address2") = ""
                    newRow("Address3") = ""
                    newRow("FormNo") = "24Q"
                    newRow("Pin") = ""
                    newRow("DeducteeID") = ""

                    ' The fourth character of the PAN selects the status, so a PAN whose fourth
                    ' character is "C" gets "Private Company"; "G" and any unlisted character
                    ' leave Status empty.
                    Select Case Mid(PANNEW, 4, 1)
                        Case "A"
                            newRow("Status") = "AOP"
                        Case "B"
                            newRow("Status") = "BOI"
                        Case "C"
                            newRow("Status") = "Private Company"
                        Case "F"
                            newRow("Status") = "Firm"
                        Case "G"
                            newRow("Status") = ""
                        Case "H"
                            newRow("Status") = "HUF"
                        Case "L"
                            newRow("Status") = "Local Authority"
                        Case "J"
                            newRow("Status") = "Artificial Juridical Person"
                        Case "P"
                            newRow("Status") = "Individual"
                        Case "T"
                            newRow("Status") = "AOP (Trusts)" 'Association of Persons
                        Case Else
                            newRow("Status") = ""
                    End Select
                    newRow("Sex") = ""
                    newRow("DOB") = ""
                    newRow("Designation") = ""
                    newRow("JoiningDate") = ""
                    newRow("LeavingDate") = ""
                    newRow("Branch") = ""
                    newRow("ResStatus") = "Resident"
                    ' A null flag becomes "" before the comparison, so only a flag of exactly "Y"
                    ' marks the PAN as verified.
                    If IIf(IsDBNull(myrs("PANFlag")) = True, "", myrs("PANFlag")) = "Y" Then
                        newRow("PANVerified") = 1
                    Else
                        newRow("PANVerified") = 0
                    End If
                    myTable.Rows.Add(newRow)
                End If
                PANOLD = PANNEW
            Loop
            myrs.Close()
        Else
            FYTable = "`TDS_SalaryTDSTransaction_" & strFY & "`"
            ' Same selection as the SQL Server branch, written with IFNULL and backtick quoting.
            strSQL = "Select Distinct PAN, EmployeeName,PANFlag From " & FYTable & "Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "' And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            mydrsql = Connect.GetReaderMysql(strSQL)
            Do While mydrsql.Read()
                PANNEW = mydrsql("PAN")
                If PANNEW <> PANOLD Then
                    newRow = myTable.NewRow()
                    newRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    newRow("DeducteeName") = mydrsql("EmployeeName")
                    newRow("PAN") = PANNEW
                    newRow("Address1") = ""
                    newRow("Address2") = ""
                    newRow("Address3") = ""
                    newRow("FormNo") = "24Q"
                    newRow("Pin") = ""
                    newRow("DeducteeID") = ""

                    Select Case Mid(PANNEW, 4, 1)
                        Case "A"
                            newRow("Status") = "AOP"
                        Case "B"
                            newRow("Status") = "BOI"
                        Case "C"
                            newRow("Status") = "Private Company"
                        Case "F"
                            newRow("Status") = "Firm"
                        Case "G"
                            newRow("Status") = ""
                        Case "H"
                            newRow("Status") = "HUF"
                        Case "L"
                            newRow("Status") = "Local Authority"
                        Case "J"
                            newRow("Status") = "Artificial Juridical Person"
                        Case "P"
                            newRow("Status") = "Individual"
                        Case "T"
                            newRow("Status") = "AOP (Trusts)" 'Association of Persons
                        Case Else
                            newRow("Status") = ""
                    End Select
                    newRow("Sex") = ""
                    newRow("DOB") = ""
                    newRow("Designation") = ""
                    newRow("JoiningDate") = ""
                    newRow("LeavingDate") = ""
                    newRow("Branch") = ""
                    newRow("ResStatus") = "Resident"
                    If IIf(IsDBNull(mydrsql("PANFlag")) = True, "", mydrsql("PANFlag")) = "Y" Then
                        newRow("PANVerified") = 1
                    Else
                        newRow("PANVerified") = 0
                    End If
                    myTable.Rows.Add(newRow)
                End If
                PANOLD = PANNEW
            Loop
            mydrsql.Close()
        End If

        ' The first pass is saved before the second starts. AcceptChanges then marks those rows
        ' Unchanged, so they carry no pending insert when the table is saved again after the
        ' second pass.
        Connect.UpdateDataSet(mySQL, myTable)
        myTable.AcceptChanges()
        Dim OLDDed As String = ""
        Dim NEWDed As String = ""

        'Add employees whose PAN is blank, applied for, not available or invalid
        If GalreRen_TDS.blnIsMySql = False Then
            FYTable = "[TDS_SalaryTDSTransaction_" & strFY & "]"
            ' The second pass works by name, not PAN. It takes transaction rows with a blank or
            ' placeholder PAN whose employee name is not already a 24Q master entry with such a
            ' PAN. Ordering by name makes duplicate names adjacent.
            strSQL = "Select Distinct EmployeeName,PAN From " & FYTable & " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "' And EmployeeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "
            myrs = Connect.GetReader(strSQL)
            Do While myrs.Read()
                ' OLDDed holds the current name and NEWDed the previous one. If one name appears
                ' with two placeholder PANs, only the first row is kept. A null or blank name
                ' equals NEWDed's starting value, so it is not added when it comes first.
                OLDDed = IIf(IsDBNull(myrs("EmployeeName")) = True, "", myrs("EmployeeName"))
                If OLDDed <> NEWDed Then
                    newRow = myTable.NewRow()
                    newRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    newRow("DeducteeName") = OLDDed
                    newRow("PAN") = IIf(IsDBNull(myrs("PAN")) = True, "", myrs("PAN"))
                    newRow("Address1") = ""
                    newRow("Address2") = ""
                    newRow("Address3") = ""
                    newRow("FormNo") = "24Q"
                    newRow("Pin") = ""
                    newRow("DeducteeID") = ""
                    newRow("Status") = ""
                    newRow("Sex") = ""
                    newRow("DOB") = ""
                    newRow("Designation") = ""
                    newRow("JoiningDate") = ""
                    newRow("LeavingDate") = ""
                    newRow("Branch") = ""
                    newRow("ResStatus") = "Resident"
                    ' Rows from this pass get an empty Status and are never marked verified, since
                    ' there is no usable PAN to classify.
                    newRow("PANVerified") = 0
                    myTable.Rows.Add(newRow)
                End If
                NEWDed = OLDDed
            Loop
            myrs.Close()
        Else
            FYTable = "`TDS_SalaryTDSTransaction_" & strFY & "`"
            strSQL = "Select Distinct EmployeeName,PAN From " & FYTable & " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "' And EmployeeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo & " And FormNo='24Q' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By EmployeeName "
            mydrsql = Connect.GetReaderMysql(strSQL)
            Do While mydrsql.Read()
                OLDDed = IIf(IsDBNull(mydrsql("EmployeeName")) = True, "", mydrsql("EmployeeName"))
                If OLDDed <> NEWDed Then
                    newRow = myTable.NewRow()
                    newRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    newRow("DeducteeName") = OLDDed
                    newRow("PAN") = IIf(IsDBNull(mydrsql("PAN")) = True, "", mydrsql("PAN"))
                    newRow("Address1") = ""
                    newRow("Address2") = ""
                    newRow("Address3") = ""
                    newRow("FormNo") = "24Q"
                    newRow("Pin") = ""
                    newRow("DeducteeID") = ""
                    newRow("Status") = ""
                    newRow("Sex") = ""
                    newRow("DOB") = ""
                    newRow("Designation") = ""
                    newRow("JoiningDate") = ""
                    newRow("LeavingDate") = ""
                    newRow("Branch") = ""
                    newRow("ResStatus") = "Resident"
                    newRow("PANVerified") = 0
                    myTable.Rows.Add(newRow)
                End If
                NEWDed = OLDDed
            Loop
            mydrsql.Close()
        End If

        ' Saves only the rows added in the second pass, because the first pass's rows were already
        ' accepted.
        Connect.UpdateDataSet(mySQL, myTable)
        myTable.AcceptChanges()

        'Update Employee Name in Salary Master if it is different in Deductee Master for AssesseeNo and PAN

        Dim DedTable As String = "TDS_DeducteeDetails"
        If GalreRen_TDS.blnIsMySql = False Then
            ' FYTable still holds the name set in the second pass. Each transaction row of this
            ' assessee with a real PAN matching a 24Q master row takes the master's DeducteeName
            ' when the names differ. There is no quarter or return-type filter, so every quarter
            ' in the year table is updated.
            strSQL = "UPDATE " & FYTable & " SET " & FYTable & ".EmployeeName = " & DedTable & ".DeducteeName FROM " & FYTable & " INNER JOIN " & DedTable & " ON ISNULL(" & FYTable & ".PAN,'') = ISNULL(" & DedTable & ".PAN,'') AND " & FYTable & ".AssesseeNo = " & DedTable & ".AssesseeNo WHERE " & FYTable & ".AssesseeNo = " & strAssesseeNo & " AND " & DedTable & ".AssesseeNo = " & strAssesseeNo & " AND ISNULL(" & FYTable & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND ISNULL(" & DedTable & ".PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND ISNULL(" & FYTable & ".EmployeeName,'') <> ISNULL(" & DedTable & ".DeducteeName,'') AND " & DedTable & ".FormNo = '24Q'"
        Else
            ' MySQL form of the same update. The join and assessee conditions sit in the ON
            ' clause, and the name comparison sits in WHERE.
            strSQL = "UPDATE " & FYTable & " A JOIN " & DedTable & " B ON IFNULL(A.PAN,'') = IFNULL(B.PAN,'') AND A.AssesseeNo = B.AssesseeNo AND A.AssesseeNo = " & strAssesseeNo & " AND B.AssesseeNo = " & strAssesseeNo & " SET A.EmployeeName = B.DeducteeName WHERE IFNULL(A.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND IFNULL(B.PAN,'') NOT IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') AND IFNULL(A.EmployeeName,'') <> IFNULL(B.DeducteeName,'') AND B.FormNo = '24Q'"
        End If

        Connect.RunSql(strSQL)
        ' Reloads the deductee master so the form shows the rows inserted by both passes.
        LoadDeducteeMaster()
    End Sub
End Class
