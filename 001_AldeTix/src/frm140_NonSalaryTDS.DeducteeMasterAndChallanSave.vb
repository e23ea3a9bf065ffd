' Copies the deductees of the selected quarter and return type from the year's non-salary TDS
' transaction table into the deductee master, and saves the challan grid to the challan table. The
' deductee routine runs two passes: first the deductees with a usable PAN, keyed by PAN, then
' those with a blank or placeholder PAN, keyed by name. Each pass adds only names or PANs not yet
' in the form 26Q master and is saved before the next step. Master names are then copied back onto
' transaction rows that share the PAN, and the master grid is reloaded. The challan routine loads
' the challans named in the grid, edits or appends rows from the grid columns, saves them and
' reloads the grid. Both routines branch on blnIsMySql for SQL dialect and reader type.
Imports System.Windows.Forms
Imports Microsoft.Win32
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


    ''' <summary>
    ''' Steps run in a fixed order: the PAN pass is saved, then the name pass is saved, and only
    ''' then does the UPDATE read the master back from the database to rename transaction rows.
    ''' </summary>
    Private Sub AddDeducteeToDeducteeMaster()
        Dim strSQL, strTable As String
        Dim drNew As DataRow
        Dim strCompare As String = ""
        Dim strPAN As String
        ' The query gives the master's columns for building new rows. The same SQL is later passed
        ' with this table to Connect.UpdateDataSet, which writes the added rows to
        ' TDS_DeducteeDetails.
        Dim strDeducteeSQL As String = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        Dim tblDeducteeDetails As DataTable = GetTable(strDeducteeSQL)

        ' Val followed by CStr turns the label into a bare number, so it can go into the SQL
        ' unquoted. For example "12" stays "12", and an empty label gives "0".
        Dim strAssesseeNo As String = CStr(Val(Me.lblAssesseeNo.Text))
        ' Single quotes are doubled because the quarter and return type are placed inside quoted
        ' SQL literals.
        Dim strQuarter As String = Replace(Me.cboQuarter.Text, "'", "''")
        Dim strReturnType As String = Replace(cboReturnType.Text, "'", "''")

        ' SQL Server takes bracketed names and ISNULL, while MySQL takes backticks and IFNULL. The
        ' queries are otherwise the same.
        If blnIsMySql = False Then
            strTable = "[TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "]"
            ' This picks real PANs only, meaning not blank and not one of the three placeholder
            ' codes, and only those not already in this assessee's 26Q master. DISTINCT covers
            ' PAN, name and flag together, so one PAN spelt two ways comes back as two rows,
            ' sorted by PAN.
            strSQL = "Select Distinct PAN, DeducteeName,PANFlag From " & strTable &
                  " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "'" &
                  " And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo &
                  " And FormNo='26Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "

        Else
            strTable = "`TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "`"
            strSQL = "Select Distinct PAN, DeducteeName,PANFlag From " & strTable &
                  " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "'" &
                  " And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo &
                  " And FormNo='26Q' And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        End If

        Dim strCDeductee, strDeducteeName, strDeducteeTable As String
        Dim drse As SqlClient.SqlDataReader

        If blnIsMySql = False Then
            drse = GetReader(strSQL)
            While drse.Read
                strPAN = drse("PAN")

                ' Rows arrive sorted by PAN, so comparing with the previous PAN keeps only the
                ' first row of each run. For example, two rows for PAN ABCPX1234K named "Ram" and
                ' "Rama" make one master row, named after whichever row was read first.
                If strPAN <> strCompare Then
                    drNew = tblDeducteeDetails.NewRow
                    drNew("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                    drNew("DeducteeName") = drse("DeducteeName")
                    drNew("PAN") = strPAN
                    drNew("Address1") = ""
                    drNew("Address2") = ""
                    drNew("Address3") = ""
                    drNew("FormNo") = "26Q"
                    drNew("Pin") = ""
                    drNew("DeducteeID") = ""

                    ' The fourth character of the PAN picks the status. For example, "ABCPX1234K"
                    ' has "P", which gives "Individual". "G" and any unlisted letter leave the
                    ' status blank.
                    Select Case Mid$(strPAN, 4, 1)
                        Case "A" : drNew("Status") = "AOP"
                        Case "B" : drNew("Status") = "BOI"
                        Case "C" : drNew("Status") = "Private Company"
                        Case "F" : drNew("Status") = "Firm"
                        Case "G" : drNew("Status") = ""
                        Case "H" : drNew("Status") = "HUF"
                        Case "L" : drNew("Status") = "Local Authority"
                        Case "J" : drNew("Status") = "Artificial Juridical Person"
                        Case "P" : drNew("Status") = "Individual"
                        Case "T" : drNew("Status") = "AOP (Trusts)"
                        Case Else : drNew("Status") = ""
                    End Select

                    drNew("Sex") = ""
                    drNew("DOB") = ""
                    drNew("Designation") = ""
                    drNew("JoiningDate") = ""
                    drNew("LeavingDate") = ""
                    drNew("Branch") = ""
                    ' The fields the transaction table does not hold are stored as empty strings,
                    ' and every new deductee is marked Resident.
                    drNew("ResStatus") = "Resident"

                    ' A null flag is treated as empty. Only "Y" sets PANVerified to 1, and
                    ' anything else sets it to 0.
                    If IIf(IsDBNull(drse("PANFlag")), "", drse("PANFlag")) = "Y" Then
                        drNew("PANVerified") = 1
                    Else
                        drNew("PANVerified") = 0
                    End If

                    tblDeducteeDetails.Rows.Add(drNew)
                End If
                strCompare = strPAN
            End While
            drse.Close()
        Else
            ' The MySQL branch builds rows exactly as the SQL Server branch does, reading through
            ' a MySqlDataReader instead.
            Dim drsembsql As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSQL)
            While drsembsql.Read
                strPAN = drsembsql("PAN")

                If strPAN <> strCompare Then
                    drNew = tblDeducteeDetails.NewRow
                    drNew("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                    drNew("DeducteeName") = drsembsql("DeducteeName")
                    drNew("PAN") = strPAN
                    drNew("Address1") = ""
                    drNew("Address2") = ""
                    drNew("Address3") = ""
                    drNew("FormNo") = "26Q"
                    drNew("Pin") = ""
                    drNew("DeducteeID") = ""

                    Select Case Mid$(strPAN, 4, 1)
                        Case "A" : drNew("Status") = "AOP"
                        Case "B" : drNew("Status") = "BOI"
                        Case "C" : drNew("Status") = "Private Company"
                        Case "F" : drNew("Status") = "Firm"
                        Case "G" : drNew("Status") = ""
                        Case "H" : drNew("Status") = "HUF"
                        Case "L" : drNew("Status") = "Local Authority"
                        Case "J" : drNew("Status") = "Artificial Juridical Person"
                        Case "P" : drNew("Status") = "Individual"
                        Case "T" : drNew("Status") = "AOP (Trusts)"
                        Case Else : drNew("Status") = ""
                    End Select

                    drNew("Sex") = ""
                    drNew("DOB") = ""
                    drNew("Designation") = ""
                    drNew("JoiningDate") = ""
                    drNew("LeavingDate") = ""
                    drNew("Branch") = ""
                    drNew("ResStatus") = "Resident"

                    If IIf(IsDBNull(drsembsql("PANFlag")), "", drsembsql("PANFlag")) = "Y" Then
                        drNew("PANVerified") = 1
                    Else
                        drNew("PANVerified") = 0
                    End If

                    tblDeducteeDetails.Rows.Add(drNew)
                End If
                strCompare = strPAN
            End While
            drsembsql.Close()
        End If

        ' AcceptChanges marks the rows just saved as unchanged. Without it they would still count
        ' as added when the same table is saved again after the second pass.
        Connect.UpdateDataSet(strDeducteeSQL, tblDeducteeDetails)
        tblDeducteeDetails.AcceptChanges()

        strDeducteeName = ""
        strCDeductee = ""

        If blnIsMySql = False Then
            ' The second pass takes deductees whose PAN is blank or a placeholder code and matches
            ' them by name. Names already in the 26Q master with such a PAN are excluded. DISTINCT
            ' covers name and PAN, so one name with both "" and "PANAPPLIED" returns two rows, and
            ' only the first of them is kept.
            strSQL = "Select Distinct DeducteeName,PAN From " & strTable &
                    " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "'" &
                    " And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo &
                    " And FormNo='26Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "

            Dim drsPan As SqlClient.SqlDataReader = GetReader(strSQL)
            While drsPan.Read
                ' A null name becomes "". Because strCDeductee also starts as "", a blank name
                ' sorted first equals the previous value and is not added.
                strDeducteeName = IIf(IsDBNull(drsPan("DeducteeName")), "", drsPan("DeducteeName"))

                If strDeducteeName <> strCDeductee Then
                    drNew = tblDeducteeDetails.NewRow
                    drNew("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                    drNew("DeducteeName") = strDeducteeName
                    ' The stored PAN keeps the placeholder code or stays empty. With no real PAN
                    ' there is no status letter to read, and PANVerified is 0.
                    drNew("PAN") = IIf(IsDBNull(drsPan("PAN")), "", drsPan("PAN"))
                    drNew("Address1") = ""
                    drNew("Address2") = ""
                    drNew("Address3") = ""
                    drNew("FormNo") = "26Q"
                    drNew("Pin") = ""
                    drNew("DeducteeID") = ""
                    drNew("Status") = ""
                    drNew("Sex") = ""
                    drNew("DOB") = ""
                    drNew("Designation") = ""
                    drNew("JoiningDate") = ""
                    drNew("LeavingDate") = ""
                    drNew("Branch") = ""
                    drNew("ResStatus") = "Resident"
                    drNew("PANVerified") = 0
                    tblDeducteeDetails.Rows.Add(drNew)
                End If
                strCDeductee = strDeducteeName
            End While
            drsPan.Close()
        Else
            strSQL = "Select Distinct DeducteeName,PAN From " & strTable &
                   " Where AssesseeNo =" & strAssesseeNo & " And Quarter='" & strQuarter & "' And ReturnType='" & strReturnType & "'" &
                   " And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & strAssesseeNo &
                   " And FormNo='26Q' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "

            ' The MySQL version of the name pass fills each row the same way.
            Dim drsPan As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strSQL)
            While drsPan.Read
                strDeducteeName = IIf(IsDBNull(drsPan("DeducteeName")), "", drsPan("DeducteeName"))

                If strDeducteeName <> strCDeductee Then
                    drNew = tblDeducteeDetails.NewRow
                    drNew("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                    drNew("DeducteeName") = strDeducteeName
                    drNew("PAN") = IIf(IsDBNull(drsPan("PAN")), "", drsPan("PAN"))
                    drNew("Address1") = ""
                    drNew("Address2") = ""
                    drNew("Address3") = ""
                    drNew("FormNo") = "26Q"
                    drNew("Pin") = ""
                    drNew("DeducteeID") = ""
                    drNew("Status") = ""
                    drNew("Sex") = ""
                    drNew("DOB") = ""
                    drNew("Designation") = ""
                    drNew("JoiningDate") = ""
                    drNew("LeavingDate") = ""
                    drNew("Branch") = ""
                    drNew("ResStatus") = "Resident"
                    drNew("PANVerified") = 0
                    tblDeducteeDetails.Rows.Add(drNew)
                End If
                strCDeductee = strDeducteeName
            End While
            drsPan.Close()
        End If

        ' The second save writes only the name-keyed rows added since the previous AcceptChanges.
        Connect.UpdateDataSet(strDeducteeSQL, tblDeducteeDetails)
        tblDeducteeDetails.AcceptChanges()

        strDeducteeTable = "TDS_DeducteeDetails"

        If blnIsMySql = False Then
            ' This is a joined UPDATE for SQL Server. For real PANs on both sides of this
            ' assessee, where the names differ and the master row is 26Q, the transaction name is
            ' overwritten with the master name. For example, a transaction row "Rama" whose PAN is
            ' held in the master as "Ram" becomes "Ram".
            strSQL = "Update " & strTable & "   Set " & strTable & ".DeducteeName=" & strDeducteeTable &
             ".DeducteeName  From " & strDeducteeTable & " Where " &
             "  isnull(" & strTable & ".PAN,'')=isnull(" & strDeducteeTable & ".PAN,'') And " & strTable & ".AssesseeNo = " & strDeducteeTable & ".AssesseeNo And " & strTable &
             ".AssesseeNo =" & strAssesseeNo & " And " & strDeducteeTable & ".AssesseeNo =" & strAssesseeNo & " And" &
             " ISNULL(" & strTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ISNULL(" & strDeducteeTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And" &
             " isnull(" & strTable & ".DeducteeName,'') <> isnull(" & strDeducteeTable & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='26Q' "

            RunSql(strSQL)
        Else
            ' MySQL has no UPDATE ... FROM, so the same join is written as a multi-table UPDATE
            ' with the conditions in WHERE.
            strSQL = "Update " & strTable & "," & strDeducteeTable & "   Set " & strTable & ".DeducteeName=" & strDeducteeTable &
           ".DeducteeName  Where " &
           "  ifnull(" & strTable & ".PAN,'')=ifnull(" & strDeducteeTable & ".PAN,'') And " & strTable & ".AssesseeNo = " & strDeducteeTable & ".AssesseeNo And " & strTable &
           ".AssesseeNo =" & strAssesseeNo & " And " & strDeducteeTable & ".AssesseeNo =" & strAssesseeNo & " And" &
           " IfNULL(" & strTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And IfNULL(" & strDeducteeTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And" &
           " ifnull(" & strTable & ".DeducteeName,'') <> ifnull(" & strDeducteeTable & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='26Q' "

            RunSql(strSQL)
        End If

        ' The master grid is reloaded so it shows the rows added above.
        LoadDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Writes every non-empty row of the challan grid to TDS_ComputationChallan. A grid row with an
    ''' ID in column 1 updates its stored challan, and a row without one becomes a new challan.
    ''' </summary>
    Private Sub SaveChallanDetails()
        Dim tblChallan As DataTable = New DataTable
        Dim drChallan As DataRow
        Dim intRow As Integer
        Dim strSQL As String
        Dim lngChallanID As Long
        Dim strChallanID As String = ""

        ' Positive IDs from column 1 are joined into an IN list. For example, rows holding 15,
        ' blank and 22 give "15,22", and CLng drops any fraction.
        For intRow = 0 To Me.sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(intRow, 1).Value) > 0 Then
                If strChallanID = "" Then
                    strChallanID = CStr(CLng(Val(sprChallan_Sheet1.Cells(intRow, 1).Value)))
                Else
                    strChallanID = strChallanID & "," & CStr(CLng(Val(sprChallan_Sheet1.Cells(intRow, 1).Value)))
                End If
            End If
        Next

        ' With no IDs, the query loads the assessee's challans instead, which still gives the
        ' column schema for the new rows. The same strSQL is reused for the save at the end.
        If strChallanID <> "" Then
            strSQL = "Select * From TDS_ComputationChallan  Where ChallanID IN(" & strChallanID & ")"
        Else
            strSQL = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & CStr(Val(Me.lblAssesseeNo.Text))
        End If

        ' The connection and the challan table are checked before the table is read.
        CheckDatabaseConnection()
        CheckTDSComputationChallanTable()

        tblChallan = GetTable(strSQL)

        For intRow = 0 To Me.sprChallan_Sheet1.NonEmptyRowCount - 1
            ' A blank or zero ID cell gives 0, which marks a new challan. Its assessee, FY,
            ' quarter, form type "140" and return type come from the form, not from the grid.
            lngChallanID = Val(sprChallan_Sheet1.Cells(intRow, 1).Value)
            If lngChallanID = 0 Then
                drChallan = tblChallan.NewRow
                drChallan("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
                drChallan("FY") = Me.lblFY.Text
                drChallan("Quarter") = Me.cboQuarter.Text
                drChallan("FormType") = "140"
                drChallan("ReturnType") = Me.cboReturnType.Text
            Else
                ' Select returns an array, and its first element is taken. The row is expected to
                ' be present because the IN list was built from this same column.
                drChallan = tblChallan.Select("ChallanID=" & lngChallanID)(0)
            End If

            ' Grid columns map in order to challan fields: text cells are stored as text and
            ' amount cells pass through Val, so a blank amount is stored as 0.
            drChallan("ChallanMatchStatus") = Me.sprChallan_Sheet1.Cells(intRow, 0).Text
            drChallan("UpdationMode") = Me.sprChallan_Sheet1.Cells(intRow, 2).Text
            drChallan("TDSSection") = Me.sprChallan_Sheet1.Cells(intRow, 3).Text
            drChallan("TDS") = Val(sprChallan_Sheet1.Cells(intRow, 4).Value)
            drChallan("Surcharge") = Val(sprChallan_Sheet1.Cells(intRow, 5).Value)
            drChallan("EduCess") = Val(sprChallan_Sheet1.Cells(intRow, 6).Value)
            drChallan("Interest") = Val(sprChallan_Sheet1.Cells(intRow, 7).Value)
            drChallan("Fees") = Val(sprChallan_Sheet1.Cells(intRow, 8).Value)
            drChallan("Other") = Val(sprChallan_Sheet1.Cells(intRow, 9).Value)
            drChallan("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intRow, 10).Value)
            drChallan("ModeOfDeposite") = Me.sprChallan_Sheet1.Cells(intRow, 11).Text
            drChallan("BSRCode") = Me.sprChallan_Sheet1.Cells(intRow, 12).Text
            drChallan("ChallanNo") = Me.sprChallan_Sheet1.Cells(intRow, 13).Text
            drChallan("DateOfDeposit") = Me.sprChallan_Sheet1.Cells(intRow, 14).Text
            drChallan("MinorHead") = Me.sprChallan_Sheet1.Cells(intRow, 15).Text
            drChallan("Interest2") = Val(sprChallan_Sheet1.Cells(intRow, 16).Value)
            drChallan("Other2") = Val(sprChallan_Sheet1.Cells(intRow, 17).Value)
            drChallan("MajorHead") = Me.sprChallan_Sheet1.Cells(intRow, 18).Text
            ' Column 19 is only cleared in the grid and is not stored.
            Me.sprChallan_Sheet1.Cells(intRow, 19).Text = ""
            drChallan("PendingBalance") = Val(Me.sprChallan_Sheet1.Cells(intRow, 20).Value)

            ' The previous deposit details in columns 21 to 24 are stored only when the return
            ' type is exactly "Revised".
            If cboReturnType.Text = "Revised" Then
                drChallan("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intRow, 21).Value)
                drChallan("LastBSRCode") = Me.sprChallan_Sheet1.Cells(intRow, 22).Text
                drChallan("LastChallanNo") = Me.sprChallan_Sheet1.Cells(intRow, 23).Text
                drChallan("LastDateOfDeposit") = Me.sprChallan_Sheet1.Cells(intRow, 24).Text
            End If

            drChallan("ChallanDate") = Me.sprChallan_Sheet1.Cells(intRow, 25).Text
            drChallan("ChequeNo") = Me.sprChallan_Sheet1.Cells(intRow, 26).Text
            drChallan("ChequeDate") = Me.sprChallan_Sheet1.Cells(intRow, 27).Text
            drChallan("DrawanOnBank") = Me.sprChallan_Sheet1.Cells(intRow, 28).Text
            drChallan("ReceivingBank") = Me.sprChallan_Sheet1.Cells(intRow, 29).Text

            ' Only new rows are appended, because existing rows were edited in place inside
            ' tblChallan.
            If lngChallanID = 0 Then
                tblChallan.Rows.Add(drChallan)
            End If
        Next

        ' Saving uses the query that loaded the table, then the grid is reloaded from the
        ' database.
        UpdateDataSet(strSQL, tblChallan)

        LoadChallanDetails()
    End Sub

End Class
