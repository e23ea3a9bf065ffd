' Adds deductees from the per-tax-year form 144 non-resident transaction table into the
' TDS_DeducteeDetails master as 27Q non-resident entries, copies master names back onto
' transaction rows that share a valid PAN, and saves the challan grid into TDS_ComputationChallan.
' Each routine builds its SQL as text for one of two backends, switching on blnIsMySql between
' bracket/ISNULL syntax and backtick/IFNULL syntax. Free text goes through SqlText and the
' assessee number through AssesseeNoSql. Writes go through Connect.UpdateDataSet with the same
' select text that loaded the table, and each routine ends by reloading its view with
' LoadDeducteeMaster or LoadChallanDetails.
Imports System
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports MySql.Data.MySqlClient

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal. Nothing becomes "". On MySQL it
    ''' uses MySqlHelper.EscapeString. Otherwise it doubles single quotes, so O'Neil becomes
    ''' O''Neil. The result still has to be wrapped in quotes by the caller.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        If blnIsMySql Then Return MySqlHelper.EscapeString(value)
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Turns the label text into a plain integer string for SQL. Val reads the leading number and
    ''' CLng rounds it, so "12abc" gives "12", "" gives "0" and "12.6" gives "13". Invariant culture
    ''' keeps group separators out of the digits.
    ''' </summary>
    Private Function AssesseeNoSql() As String
        Return CLng(Val(lblAssesseeNo.Text)).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Works in three steps. First it inserts master rows for deductees with a real PAN. Then it
    ''' inserts rows for deductees without one, keyed by name. Last, it overwrites transaction names
    ''' with master names for matching PANs. The master table is then reloaded.
    ''' </summary>
    Private Sub AddDeducteeToDeducteeMaster()
        Dim dtTable As New DataTable
        Dim drwRow As DataRow
        Dim strTempPAN As String = ""
        Dim strSQL, strSQL1, strDeducteeTransactionTable As String
        Dim rdrRecordSet As SqlDataReader
        Dim myPAN, strTempName, strDeducteeNameMaster, strDeducteeTable As String

        DataGateway.CheckDatabaseConnection()

        ' No row is expected to have AssesseeNo -1, so this returns an empty table with the
        ' master's columns. That gives a place to add new rows, and the same text is later handed
        ' to UpdateDataSet.
        strSQL1 = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        dtTable = Connect.GetTable(strSQL1)

        If blnIsMySql = False Then

            ' The transaction table is per tax year, so its name is built from strTaxYear. It is
            ' bracket-quoted for SQL Server.
            strDeducteeTransactionTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
            ' Picks the quarter's and return type's deductees whose PAN is not empty or a
            ' placeholder, and not already in the 27Q master. DISTINCT covers three columns, so
            ' one PAN with two name spellings comes back twice. Ordering by PAN puts those rows
            ' next to each other for the loop below.
            strSQL = "Select Distinct PAN, DeducteeName,PANFlag From " & strDeducteeTransactionTable & _
                " Where AssesseeNo =" & AssesseeNoSql() & " And Quarter='" & SqlText(cboQuarter.Text) & "'" & _
                " And ReturnType='" & SqlText(cboReturnType.Text) & "'" & _
                " And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & _
                AssesseeNoSql() & " And FormNo='27Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " ) And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "

        Else
            ' The MySQL form of the same query, with backtick quoting and IFNULL in place of
            ' ISNULL.
            strDeducteeTransactionTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
            strSQL = "Select Distinct PAN, DeducteeName,PANFlag From " & strDeducteeTransactionTable & _
                " Where AssesseeNo =" & AssesseeNoSql() & " And Quarter='" & SqlText(cboQuarter.Text) & "'" & _
                " And ReturnType='" & SqlText(cboReturnType.Text) & "'" & _
                " And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & _
                AssesseeNoSql() & " And FormNo='27Q' And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " ) And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        End If


        If blnIsMySql = False Then


            rdrRecordSet = Connect.GetReader(strSQL)

            While rdrRecordSet.Read
                myPAN = rdrRecordSet("PAN")

                ' Only the first row of each PAN is kept. For example, rows (ABCPD1234E, "Ravi")
                ' and (ABCPD1234E, "Ravi K") yield one master row. Which spelling wins depends on
                ' the order the database returns within that PAN.
                If myPAN <> strTempPAN Then
                    drwRow = dtTable.NewRow
                    drwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drwRow.Item("DeducteeName") = rdrRecordSet("DeducteeName")
                    drwRow.Item("PAN") = myPAN
                    drwRow.Item("Address1") = ""
                    drwRow.Item("Address2") = ""
                    drwRow.Item("Address3") = ""
                    drwRow.Item("FormNo") = "27Q"
                    drwRow.Item("Pin") = ""
                    drwRow.Item("DeducteeID") = ""
                    ' Status comes from the fourth PAN character (Mid is 1-based). For example,
                    ' ABCPD1234E has "P" and becomes "Individual". "G" and any unlisted letter
                    ' leave Status blank.
                    Select Case Mid(myPAN, 4, 1)
                        Case "A"
                            drwRow.Item("Status") = "AOP"
                        Case "B"
                            drwRow.Item("Status") = "BOI"
                        Case "C"
                            drwRow.Item("Status") = "Private Company"
                        Case "F"
                            drwRow.Item("Status") = "Firm"
                        Case "G"
                            drwRow.Item("Status") = ""
                        Case "H"
                            drwRow.Item("Status") = "HUF"
                        Case "L"
                            drwRow.Item("Status") = "Local Authority"
                        Case "J"
                            drwRow.Item("Status") = "Artificial Juridical Person"
                        Case "P"
                            drwRow.Item("Status") = "Individual"
                        Case "T"
                            drwRow.Item("Status") = "AOP (Trusts)"
                        Case Else
                            drwRow.Item("Status") = ""
                    End Select
                    drwRow.Item("Sex") = ""
                    drwRow.Item("DOB") = ""
                    drwRow.Item("Designation") = ""
                    drwRow.Item("JoiningDate") = ""
                    drwRow.Item("LeavingDate") = ""
                    drwRow.Item("Branch") = ""
                    ' Every row added here is marked non-resident, because the source is the form
                    ' 144 non-resident table.
                    drwRow.Item("ResStatus") = "Non-Resident"
                    ' A NULL flag is swapped for "" before the comparison, so it counts as
                    ' unverified. Only an exact "Y" sets PANVerified to 1.
                    If IIf(IsDBNull(rdrRecordSet("PANFlag")) = True, "", rdrRecordSet("PANFlag")) = "Y" Then
                        drwRow.Item("PANVerified") = 1
                    Else
                        drwRow.Item("PANVerified") = 0
                    End If
                    dtTable.Rows.Add(drwRow)
                End If
                strTempPAN = myPAN
            End While


            ' The reader is closed before UpdateDataSet runs, so the connection is free for the
            ' write.
            rdrRecordSet.Close()


        Else
            ' This MySQL branch repeats the SQL Server field mapping line for line, so any change
            ' to one branch has to be made in both.
            Dim dtrRecordSetmySql As MySqlDataReader
            dtrRecordSetmySql = Connect.GetReaderMysql(strSQL)

            While dtrRecordSetmySql.Read
                ' PAN cannot be NULL here, because the query already excluded NULL and empty PANs.
                myPAN = dtrRecordSetmySql("PAN")

                If myPAN <> strTempPAN Then
                    drwRow = dtTable.NewRow
                    drwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drwRow.Item("DeducteeName") = dtrRecordSetmySql("DeducteeName")
                    drwRow.Item("PAN") = myPAN
                    drwRow.Item("Address1") = ""
                    drwRow.Item("Address2") = ""
                    drwRow.Item("Address3") = ""
                    drwRow.Item("FormNo") = "27Q"
                    drwRow.Item("Pin") = ""
                    drwRow.Item("DeducteeID") = ""
                    Select Case Mid(myPAN, 4, 1)
                        Case "A"
                            drwRow.Item("Status") = "AOP"
                        Case "B"
                            drwRow.Item("Status") = "BOI"
                        Case "C"
                            drwRow.Item("Status") = "Private Company"
                        Case "F"
                            drwRow.Item("Status") = "Firm"
                        Case "G"
                            drwRow.Item("Status") = ""
                        Case "H"
                            drwRow.Item("Status") = "HUF"
                        Case "L"
                            drwRow.Item("Status") = "Local Authority"
                        Case "J"
                            drwRow.Item("Status") = "Artificial Juridical Person"
                        Case "P"
                            drwRow.Item("Status") = "Individual"
                        Case "T"
                            drwRow.Item("Status") = "AOP (Trusts)"
                        Case Else
                            drwRow.Item("Status") = ""
                    End Select
                    drwRow.Item("Sex") = ""
                    drwRow.Item("DOB") = ""
                    drwRow.Item("Designation") = ""
                    drwRow.Item("JoiningDate") = ""
                    drwRow.Item("LeavingDate") = ""
                    drwRow.Item("Branch") = ""
                    drwRow.Item("ResStatus") = "Non-Resident"
                    If IIf(IsDBNull(dtrRecordSetmySql("PANFlag")) = True, "", dtrRecordSetmySql("PANFlag")) = "Y" Then
                        drwRow.Item("PANVerified") = 1
                    Else
                        drwRow.Item("PANVerified") = 0
                    End If


                    dtTable.Rows.Add(drwRow)
                End If
                strTempPAN = myPAN
            End While
            dtrRecordSetmySql.Close()

        End If

        ' The PAN-based rows are written before the name-based pass. AcceptChanges moves them out
        ' of the Added state, so passing the table again only sends the rows added later.
        Connect.UpdateDataSet(strSQL1, dtTable)
        dtTable.AcceptChanges()

        ' The trackers are reset for the second, name-keyed pass.
        strTempName = ""
        strDeducteeNameMaster = ""
        If blnIsMySql = False Then

            ' Picks deductees whose PAN is empty, NULL or a placeholder, and whose name is not
            ' already a PAN-less 27Q master entry. Ordering by name puts repeats together. For
            ' example, one name listed with both PANAPPLIED and PANNOTAVBL gives one master row,
            ' carrying whichever placeholder comes first.
            strSQL = "Select Distinct DeducteeName,PAN From " & strDeducteeTransactionTable & _
                     " Where AssesseeNo =" & AssesseeNoSql() & " And Quarter='" & SqlText(cboQuarter.Text) & "'" & _
                     " And ReturnType='" & SqlText(cboReturnType.Text) & "'" & _
                     " And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & _
                     AssesseeNoSql() & " And FormNo='27Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                     " ) And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            rdrRecordSet = Connect.GetReader(strSQL)


            While rdrRecordSet.Read
                ' NULL names become "". Because strTempName starts as "", a leading row with a
                ' NULL or empty name matches it and is never added.
                strDeducteeNameMaster = IIf(IsDBNull(rdrRecordSet("DeducteeName")), "", rdrRecordSet("DeducteeName"))
                If strDeducteeNameMaster <> strTempName Then
                    drwRow = dtTable.NewRow

                    drwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drwRow.Item("DeducteeName") = strDeducteeNameMaster
                    ' The PAN column keeps the placeholder text, such as PANAPPLIED, or "" for
                    ' NULL. Status stays blank and PANVerified is 0, since there is no PAN to read
                    ' them from.
                    drwRow.Item("PAN") = IIf(IsDBNull(rdrRecordSet("PAN")), "", rdrRecordSet("PAN"))
                    drwRow.Item("Address1") = ""
                    drwRow.Item("Address2") = ""
                    drwRow.Item("Address3") = ""
                    drwRow.Item("FormNo") = "27Q"
                    drwRow.Item("Pin") = ""
                    drwRow.Item("DeducteeID") = ""
                    drwRow.Item("Status") = ""
                    drwRow.Item("Sex") = ""
                    drwRow.Item("DOB") = ""
                    drwRow.Item("Designation") = ""
                    drwRow.Item("JoiningDate") = ""
                    drwRow.Item("LeavingDate") = ""
                    drwRow.Item("Branch") = ""
                    drwRow.Item("ResStatus") = "Non-Resident"
                    drwRow.Item("PANVerified") = 0
                    dtTable.Rows.Add(drwRow)
                End If
                strTempName = strDeducteeNameMaster
            End While
            rdrRecordSet.Close()

        Else

            ' The MySQL form of the name-keyed query.
            strSQL = "Select Distinct DeducteeName,PAN From " & strDeducteeTransactionTable & _
                     " Where AssesseeNo =" & AssesseeNoSql() & " And Quarter='" & SqlText(cboQuarter.Text) & "'" & _
                     " And ReturnType='" & SqlText(cboReturnType.Text) & "'" & _
                     " And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & _
                     AssesseeNoSql() & " And FormNo='27Q' And IfNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                     " ) And IfNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim dtrRecordSetmySql As MySqlDataReader
            dtrRecordSetmySql = Connect.GetReaderMysql(strSQL)

            While dtrRecordSetmySql.Read
                ' Same NULL-to-"" handling as the SQL Server branch, with the same effect on a
                ' leading empty name.
                strDeducteeNameMaster = IIf(IsDBNull(dtrRecordSetmySql("DeducteeName")), "", dtrRecordSetmySql("DeducteeName"))
                If strDeducteeNameMaster <> strTempName Then
                    drwRow = dtTable.NewRow

                    drwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drwRow.Item("DeducteeName") = strDeducteeNameMaster
                    drwRow.Item("PAN") = IIf(IsDBNull(dtrRecordSetmySql("PAN")), "", dtrRecordSetmySql("PAN"))
                    drwRow.Item("Address1") = ""
                    drwRow.Item("Address2") = ""
                    drwRow.Item("Address3") = ""
                    drwRow.Item("FormNo") = "27Q"
                    drwRow.Item("Pin") = ""
                    drwRow.Item("DeducteeID") = ""
                    drwRow.Item("Status") = ""
                    drwRow.Item("Sex") = ""
                    drwRow.Item("DOB") = ""
                    drwRow.Item("Designation") = ""
                    drwRow.Item("JoiningDate") = ""
                    drwRow.Item("LeavingDate") = ""
                    drwRow.Item("Branch") = ""
                    drwRow.Item("ResStatus") = "Non-Resident"
                    drwRow.Item("PANVerified") = 0
                    dtTable.Rows.Add(drwRow)
                End If
                strTempName = strDeducteeNameMaster
            End While
            dtrRecordSetmySql.Close()

        End If


        ' Writes the name-keyed rows, which are the only ones still in the Added state.
        Connect.UpdateDataSet(strSQL1, dtTable)
        dtTable.AcceptChanges()
        strDeducteeTable = "TDS_DeducteeDetails"

        If blnIsMySql = False Then

            ' A SQL Server UPDATE...FROM join makes the master name the source for transaction
            ' rows with the same valid PAN, the same assessee and a 27Q master row. Only rows
            ' whose names differ are touched. There is no quarter or return type filter, so it
            ' covers every quarter in this tax year's table for the assessee.
            strSQL = "Update " & strDeducteeTransactionTable & _
                "   Set " & strDeducteeTransactionTable & ".DeducteeName=" & strDeducteeTable & ".DeducteeName " & _
                " From " & strDeducteeTable & _
                " Where " & _
                "  isnull(" & strDeducteeTransactionTable & ".PAN,'')=isnull(" & strDeducteeTable & ".PAN,'')" & _
                " And " & strDeducteeTransactionTable & ".AssesseeNo = " & strDeducteeTable & ".AssesseeNo" & _
                " And " & strDeducteeTransactionTable & ".AssesseeNo =" & AssesseeNoSql() & _
                " And " & strDeducteeTable & ".AssesseeNo =" & AssesseeNoSql() & _
                " And ISNULL(" & strDeducteeTransactionTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " And ISNULL(" & strDeducteeTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " And isnull(" & strDeducteeTransactionTable & ".DeducteeName,'') <> isnull(" & strDeducteeTable & ".DeducteeName,'')" & _
                " And TDS_DeducteeDetails.FormNo='27Q' "
        Else
            ' MySQL has no UPDATE...FROM, so the two tables are listed in the UPDATE clause and
            ' joined in WHERE, with the same conditions.
            strSQL = "Update " & strDeducteeTransactionTable & ", " & strDeducteeTable & _
                "   Set " & strDeducteeTransactionTable & ".DeducteeName=" & strDeducteeTable & ".DeducteeName " & _
                " Where " & _
                "  ifnull(" & strDeducteeTransactionTable & ".PAN,'')=ifnull(" & strDeducteeTable & ".PAN,'')" & _
                " And " & strDeducteeTransactionTable & ".AssesseeNo = " & strDeducteeTable & ".AssesseeNo" & _
                " And " & strDeducteeTransactionTable & ".AssesseeNo =" & AssesseeNoSql() & _
                " And " & strDeducteeTable & ".AssesseeNo =" & AssesseeNoSql() & _
                " And IFNULL(" & strDeducteeTransactionTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " And IFNULL(" & strDeducteeTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID')" & _
                " And ifnull(" & strDeducteeTransactionTable & ".DeducteeName,'') <> ifnull(" & strDeducteeTable & ".DeducteeName,'')" & _
                " And TDS_DeducteeDetails.FormNo='27Q' "

        End If


        ' The name sync runs only after both insert passes, so the reload below shows the master
        ' after all three steps.
        Connect.RunSql(strSQL)

        LoadDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Saves the challan grid, where column 1 holds ChallanID and 0 or blank marks a new challan.
    ''' Existing rows are loaded by ID and edited in place, new ones are appended, then everything
    ''' is written and the grid reloaded.
    ''' </summary>
    Private Sub SaveChallanDetails()
        Dim dtTable As New DataTable
        Dim drwRow As DataRow
        Dim intCount As Integer
        Dim strSQL, strTempChallanId As String
        Dim lngChallanId As Long
        strTempChallanId = ""
        ' Builds a comma list of the existing IDs. For example, column 1 values 15, blank and 22
        ' give "15,22". Each ID passes through CLng, so only numbers reach the IN clause.
        For intCount = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(intCount, 1).Value) > 0 Then
                If strTempChallanId = "" Then
                    strTempChallanId = CLng(Val(sprChallan_Sheet1.Cells(intCount, 1).Value)).ToString(System.Globalization.CultureInfo.InvariantCulture)
                Else
                    If sprChallan_Sheet1.Cells(intCount, 1).Text <> "" Then
                        strTempChallanId = strTempChallanId & "," & CLng(Val(sprChallan_Sheet1.Cells(intCount, 1).Value)).ToString(System.Globalization.CultureInfo.InvariantCulture)
                    End If
                End If
            End If
        Next
        ' With no existing IDs, every challan for the assessee is loaded. This gives UpdateDataSet
        ' the table's schema, and only the newly added rows change.
        If strTempChallanId <> "" Then
            strSQL = "Select * From TDS_ComputationChallan " & _
                    " Where ChallanID IN(" & strTempChallanId & ")"
        Else
            strSQL = "Select * From TDS_ComputationChallan " & _
                    " Where AssesseeNo =" & AssesseeNoSql()
        End If

        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationChallanTable()

        dtTable = Connect.GetTable(strSQL)
        For intCount = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Val of a blank cell is 0, which marks the row as new. A nonzero ID is expected among
            ' the loaded rows, because the IN list was built from this same column.
            lngChallanId = Val(sprChallan_Sheet1.Cells(intCount, 1).Value)
            If lngChallanId = 0 Then
                ' A new row takes its identity from the form: assessee, FY, quarter and return
                ' type, with FormType fixed to "144". ChallanID is not set here.
                drwRow = dtTable.NewRow
                drwRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drwRow.Item("FY") = lblFY.Text
                drwRow.Item("Quarter") = cboQuarter.Text
                drwRow.Item("FormType") = "144"
                drwRow.Item("ReturnType") = cboReturnType.Text
            Else
                ' Finds the loaded row with that ID and takes the first match. The filter uses the
                ' Long value, so it compares numbers.
                drwRow = dtTable.Select("ChallanID=" & lngChallanId)(0)
            End If

            ' Grid columns map to fields by position. Amount columns use Val, so non-numeric text
            ' is stored as 0. Other columns are stored as the cell's text.
            drwRow.Item("ChallanMatchStatus") = sprChallan_Sheet1.Cells(intCount, 0).Text
            drwRow.Item("UpdationMode") = sprChallan_Sheet1.Cells(intCount, 2).Text
            drwRow.Item("TDSSection") = sprChallan_Sheet1.Cells(intCount, 3).Text
            drwRow.Item("TDS") = Val(sprChallan_Sheet1.Cells(intCount, 4).Value)
            drwRow.Item("Surcharge") = Val(sprChallan_Sheet1.Cells(intCount, 5).Value)
            drwRow.Item("EduCess") = Val(sprChallan_Sheet1.Cells(intCount, 6).Value)
            drwRow.Item("Interest") = Val(sprChallan_Sheet1.Cells(intCount, 7).Value)
            drwRow.Item("Fees") = Val(sprChallan_Sheet1.Cells(intCount, 8).Value)
            drwRow.Item("Other") = Val(sprChallan_Sheet1.Cells(intCount, 9).Value)
            drwRow.Item("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intCount, 10).Value)
            drwRow.Item("ModeOfDeposite") = sprChallan_Sheet1.Cells(intCount, 11).Text
            drwRow.Item("BSRCode") = sprChallan_Sheet1.Cells(intCount, 12).Text
            drwRow.Item("ChallanNo") = sprChallan_Sheet1.Cells(intCount, 13).Text
            drwRow.Item("DateOfDeposit") = sprChallan_Sheet1.Cells(intCount, 14).Text
            drwRow.Item("MinorHead") = sprChallan_Sheet1.Cells(intCount, 15).Text
            drwRow.Item("Interest2") = Val(sprChallan_Sheet1.Cells(intCount, 16).Value)
            drwRow.Item("Other2") = Val(sprChallan_Sheet1.Cells(intCount, 17).Value)
            drwRow.Item("MajorHead") = sprChallan_Sheet1.Cells(intCount, 18).Text
            ' Column 19 is cleared in the grid on every save and is not stored.
            sprChallan_Sheet1.Cells(intCount, 19).Text = ""
            drwRow.Item("PendingBalance") = Val(sprChallan_Sheet1.Cells(intCount, 20).Value)
            ' The previous-deposit fields are written only for Revised returns. Otherwise existing
            ' rows keep their stored values and new rows get whatever the table supplies.
            If cboReturnType.Text = "Revised" Then
                drwRow.Item("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intCount, 21).Value)
                drwRow.Item("LastBSRCode") = sprChallan_Sheet1.Cells(intCount, 22).Text
                drwRow.Item("LastChallanNo") = sprChallan_Sheet1.Cells(intCount, 23).Text
                drwRow.Item("LastDateOfDeposit") = sprChallan_Sheet1.Cells(intCount, 24).Text
            End If
            drwRow.Item("ChallanDate") = sprChallan_Sheet1.Cells(intCount, 25).Text
            drwRow.Item("ChequeNo") = sprChallan_Sheet1.Cells(intCount, 26).Text
            drwRow.Item("ChequeDate") = sprChallan_Sheet1.Cells(intCount, 27).Text
            drwRow.Item("DrawanOnBank") = sprChallan_Sheet1.Cells(intCount, 28).Text
            drwRow.Item("ReceivingBank") = sprChallan_Sheet1.Cells(intCount, 29).Text

            ' Existing rows were edited in place, so only new rows need adding to the table.
            If lngChallanId = 0 Then
                dtTable.Rows.Add(drwRow)
            End If
        Next
        ' The same select text is passed as when loading, so the write targets the rows that were
        ' read.
        Connect.UpdateDataSet(strSQL, dtTable)

        LoadChallanDetails()
    End Sub

End Class
