' Copies deductees found in the form 143 non-salary TCS return for the chosen assessee, quarter
' and return type into the TDS_DeducteeDetails master under form number 27EQ, then writes master
' names back onto the return rows. It also saves the challan grid into TDS_ComputationChallan.
' AddDeducteeToDeducteeMaster makes three passes: deductees with a usable PAN, deductees whose PAN
' is blank or a placeholder code, and a SQL update of names in the return table. Each statement is
' built twice, once for SQL Server and once for MySQL, chosen by blnIsMySql, and both methods end
' by reloading their grids from the database.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    'To add new Deductees which are available in return but not in deductee master
    Private Sub AddDeducteeToDeducteeMaster()
        ' Any error in the three passes jumps to ProcError, which closes the reader drOpen last
        ' pointed at and shows a message. The remaining passes and the LoadDeducteeMaster reload
        ' are then skipped, but rows already written by an earlier UpdateDataSet stay written.
        On Error GoTo ProcError
        Dim strCriteria As String
        Dim strSQL As String
        Dim strReturnTable As String
        Dim dt As New DataTable
        Dim drDeductee As DataRow
        Dim strPan As String
        Dim strPrevPan As String = ""
        Dim rsReader As SqlClient.SqlDataReader
        Dim rsReader2 As MySql.Data.MySqlClient.MySqlDataReader
        ' Typed as IDataReader so one variable can hold whichever SqlDataReader or MySqlDataReader
        ' is open, letting the error handler close it without knowing which database is in use.
        Dim drOpen As System.Data.IDataReader = Nothing
        DataGateway.CheckDatabaseConnection()

        ' The AssesseeNo=-1 filter is used to get a DataTable shaped like TDS_DeducteeDetails. New
        ' rows are built from its columns, and the same select text is passed to UpdateDataSet so
        ' the save targets that table.
        strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        dt = Connect.GetTable(strSQL)

        If blnIsMySql = False Then
            ' SQL Server quotes the per-tax-year return table name in square brackets, and the
            ' MySQL branch uses backticks. The later passes reuse strReturnTable, so both branches
            ' must set it.
            strReturnTable = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
            'new Deductees in return
            strCriteria = "Select Distinct PAN, DeducteeName,PANFlag From " & strReturnTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' " &
                  "And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) " &
                  "And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            ' Returns PANs in the return for this assessee, quarter and return type that are not
            ' yet in the 27EQ master, leaving out blank and the PANAPPLIED, PANNOTAVBL and
            ' PANINVALID codes. Quotes in the combo texts are doubled so they stay inside the
            ' string literals.
            rsReader = Connect.GetReader(strCriteria)
            drOpen = rsReader
            ' Distinct applies to PAN, name and flag together, so one PAN can come back several
            ' times with different names or flags. Rows are ordered by PAN, so comparing with
            ' strPrevPan keeps only the first row of each PAN. For example, the same PAN spelled
            ' under two names gives one master row with whichever name the database returned
            ' first.
            Do While rsReader.Read
                strPan = rsReader.Item("PAN")
                If strPan <> strPrevPan Then
                    drDeductee = dt.NewRow
                    drDeductee.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee.Item("DeducteeName") = rsReader.Item("DeducteeName")
                    drDeductee.Item("PAN") = strPan
                    drDeductee.Item("Address1") = ""
                    drDeductee.Item("Address2") = ""
                    drDeductee.Item("Address3") = ""
                    drDeductee.Item("FormNo") = "27EQ"
                    drDeductee.Item("Pin") = ""
                    drDeductee.Item("DeducteeID") = ""
                    ' Status comes from the fourth character of the PAN. A PAN with F in that
                    ' position is stored as Firm, and one with P as Individual. G and any unlisted
                    ' character leave Status blank.
                    Select Case Mid(strPan, 4, 1)
                        Case "A"
                            drDeductee.Item("Status") = "AOP"
                        Case "B"
                            drDeductee.Item("Status") = "BOI"
                        Case "C"
                            drDeductee.Item("Status") = "Private Company"
                        Case "F"
                            drDeductee.Item("Status") = "Firm"
                        Case "G"
                            drDeductee.Item("Status") = ""
                        Case "H"
                            drDeductee.Item("Status") = "HUF"
                        Case "L"
                            drDeductee.Item("Status") = "Local Authority"
                        Case "J"
                            drDeductee.Item("Status") = "Artificial Juridical Person"
                        Case "P"
                            drDeductee.Item("Status") = "Individual"
                        Case "T"
                            drDeductee.Item("Status") = "AOP (Trusts)"
                        Case Else
                            drDeductee.Item("Status") = ""
                    End Select
                    drDeductee.Item("Sex") = ""
                    drDeductee.Item("DOB") = ""
                    drDeductee.Item("Designation") = ""
                    drDeductee.Item("JoiningDate") = ""
                    drDeductee.Item("LeavingDate") = ""
                    drDeductee.Item("Branch") = ""
                    ' Each row added here is marked Resident and its remaining personal fields are
                    ' blanked, since the query supplies only PAN, name and flag.
                    drDeductee.Item("ResStatus") = "Resident"
                    ' A null PANFlag is read as an empty string, so PANVerified is 1 only when the
                    ' flag equals Y; anything else stores 0.
                    If IIf(IsDBNull(rsReader.Item("PANFlag")), "", rsReader.Item("PANFlag")) = "Y" Then
                        drDeductee.Item("PANVerified") = 1
                    Else
                        drDeductee.Item("PANVerified") = 0
                    End If
                    dt.Rows.Add(drDeductee)
                End If
                ' Set for every row read, not just added ones, so the comparison is always against
                ' the row immediately before.
                strPrevPan = strPan
            Loop
            rsReader.Close()
        Else
            ' Same query for MySQL, with backticks for the table and IFNULL in place of ISNULL.
            ' Backslashes are doubled before quotes because MySQL by default treats a backslash in
            ' a string literal as an escape character.
            strReturnTable = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
            'new Deductees in return
            strCriteria = "Select Distinct PAN, DeducteeName,PANFlag From " & strReturnTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And Quarter='" & Replace(Replace(cboQuarter.Text, "\", "\\"), "'", "''") & "' And ReturnType='" & Replace(Replace(cboReturnType.Text, "\", "\\"), "'", "''") & "' " &
                  "And PAN NOT IN(  Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) " &
                  "And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            ' The loop below mirrors the SQL Server loop field for field, so a change to one must
            ' be repeated in the other.
            rsReader2 = Connect.GetReaderMysql(strCriteria)
            drOpen = rsReader2
            Do While rsReader2.Read
                strPan = rsReader2.Item("PAN")
                If strPan <> strPrevPan Then
                    drDeductee = dt.NewRow
                    drDeductee.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee.Item("DeducteeName") = rsReader2.Item("DeducteeName")
                    drDeductee.Item("PAN") = strPan
                    drDeductee.Item("Address1") = ""
                    drDeductee.Item("Address2") = ""
                    drDeductee.Item("Address3") = ""
                    drDeductee.Item("FormNo") = "27EQ"
                    drDeductee.Item("Pin") = ""
                    drDeductee.Item("DeducteeID") = ""
                    Select Case Mid(strPan, 4, 1)
                        Case "A"
                            drDeductee.Item("Status") = "AOP"
                        Case "B"
                            drDeductee.Item("Status") = "BOI"
                        Case "C"
                            drDeductee.Item("Status") = "Private Company"
                        Case "F"
                            drDeductee.Item("Status") = "Firm"
                        Case "G"
                            drDeductee.Item("Status") = ""
                        Case "H"
                            drDeductee.Item("Status") = "HUF"
                        Case "L"
                            drDeductee.Item("Status") = "Local Authority"
                        Case "J"
                            drDeductee.Item("Status") = "Artificial Juridical Person"
                        Case "P"
                            drDeductee.Item("Status") = "Individual"
                        Case "T"
                            drDeductee.Item("Status") = "AOP (Trusts)"
                        Case Else
                            drDeductee.Item("Status") = ""
                    End Select
                    drDeductee.Item("Sex") = ""
                    drDeductee.Item("DOB") = ""
                    drDeductee.Item("Designation") = ""
                    drDeductee.Item("JoiningDate") = ""
                    drDeductee.Item("LeavingDate") = ""
                    drDeductee.Item("Branch") = ""
                    drDeductee.Item("ResStatus") = "Resident"
                    If IIf(IsDBNull(rsReader2.Item("PANFlag")), "", rsReader2.Item("PANFlag")) = "Y" Then
                        drDeductee.Item("PANVerified") = 1
                    Else
                        drDeductee.Item("PANVerified") = 0
                    End If
                    dt.Rows.Add(drDeductee)
                End If
                strPrevPan = strPan
            Loop
            rsReader2.Close()
        End If
        ' The PAN-based rows are written first. AcceptChanges then sets every row in dt to
        ' Unchanged, so when the same table is passed to UpdateDataSet after the name-based pass,
        ' only rows added after this point are still in the Added state.
        UpdateDataSet(strSQL, dt) 'Save the changes.
        dt.AcceptChanges() 'Now commit the changes.

        Dim strPrevName As String
        Dim strName As String
        'new Deductees in return using pan applied/not available/invalid
        strPrevName = ""
        ' The second pass covers deductees whose PAN is blank, null or one of the three
        ' placeholder codes. With no real PAN to key on, they are matched by DeducteeName alone,
        ' and only against master rows that also lack a real PAN.
        strName = ""
        If blnIsMySql = False Then
            strCriteria = "Select Distinct DeducteeName,PAN From " & strReturnTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' " &
                    "And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) " &
                    "And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim rsReader1 As SqlClient.SqlDataReader
            rsReader1 = Connect.GetReader(strCriteria)
            drOpen = rsReader1
            ' Ordered by name, so strPrevName collapses repeats. A name that appears once with
            ' PANAPPLIED and once with PANNOTAVBL becomes one master row holding whichever code
            ' was read first. Null names read as empty strings, and strPrevName starts empty, so
            ' an empty name is not added in this pass.
            Do While rsReader1.Read
                strName = IIf(IsDBNull(rsReader1.Item("DeducteeName")), "", rsReader1.Item("DeducteeName"))
                If strName <> strPrevName Then
                    drDeductee = dt.NewRow
                    drDeductee.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee.Item("DeducteeName") = strName
                    drDeductee.Item("PAN") = IIf(IsDBNull(rsReader1.Item("PAN")), "", rsReader1.Item("PAN"))
                    drDeductee.Item("Address1") = ""
                    drDeductee.Item("Address2") = ""
                    drDeductee.Item("Address3") = ""
                    drDeductee.Item("FormNo") = "27EQ"
                    drDeductee.Item("Pin") = ""
                    drDeductee.Item("DeducteeID") = ""
                    ' Status stays blank because there is no PAN to derive it from, and
                    ' PANVerified is fixed at 0.
                    drDeductee.Item("Status") = ""
                    drDeductee.Item("Sex") = ""
                    drDeductee.Item("DOB") = ""
                    drDeductee.Item("Designation") = ""
                    drDeductee.Item("JoiningDate") = ""
                    drDeductee.Item("LeavingDate") = ""
                    drDeductee.Item("Branch") = ""
                    drDeductee.Item("ResStatus") = "Resident"
                    drDeductee.Item("PANVerified") = 0
                    dt.Rows.Add(drDeductee)
                End If
                strPrevName = strName
            Loop
            rsReader1.Close()
        Else
            strCriteria = "Select Distinct DeducteeName,PAN From " & strReturnTable & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And Quarter='" & Replace(Replace(cboQuarter.Text, "\", "\\"), "'", "''") & "' And ReturnType='" & Replace(Replace(cboReturnType.Text, "\", "\\"), "'", "''") & "' " &
                    "And DeducteeName NOT IN(  Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') ) " &
                    "And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim rsReader3 As MySql.Data.MySqlClient.MySqlDataReader
            rsReader3 = Connect.GetReaderMysql(strCriteria)
            drOpen = rsReader3
            Do While rsReader3.Read
                ' MySQL copy of the name-based loop; it relies on strReturnTable still holding the
                ' backtick-quoted name set in the first pass.
                strName = IIf(IsDBNull(rsReader3.Item("DeducteeName")), "", rsReader3.Item("DeducteeName"))
                If strName <> strPrevName Then
                    drDeductee = dt.NewRow
                    drDeductee.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee.Item("DeducteeName") = strName
                    drDeductee.Item("PAN") = IIf(IsDBNull(rsReader3.Item("PAN")), "", rsReader3.Item("PAN"))
                    drDeductee.Item("Address1") = ""
                    drDeductee.Item("Address2") = ""
                    drDeductee.Item("Address3") = ""
                    drDeductee.Item("FormNo") = "27EQ"
                    drDeductee.Item("Pin") = ""
                    drDeductee.Item("DeducteeID") = ""
                    drDeductee.Item("Status") = ""
                    drDeductee.Item("Sex") = ""
                    drDeductee.Item("DOB") = ""
                    drDeductee.Item("Designation") = ""
                    drDeductee.Item("JoiningDate") = ""
                    drDeductee.Item("LeavingDate") = ""
                    drDeductee.Item("Branch") = ""
                    drDeductee.Item("ResStatus") = "Resident"
                    drDeductee.Item("PANVerified") = 0
                    dt.Rows.Add(drDeductee)
                End If
                strPrevName = strName
            Loop
            rsReader3.Close()
        End If
        ' Saves only the name-based rows, because the PAN-based rows were already accepted above.
        ' AcceptChanges again leaves dt with no pending changes.
        UpdateDataSet(strSQL, dt) 'Save the changes.
        dt.AcceptChanges() 'Now commit the changes.

        'Change DeducteeName in return to that in MasterTable (for the same PAN)
        Dim strDeducteeMasterTable As String
        strDeducteeMasterTable = "TDS_DeducteeDetails"

        'Do not update PAN applied/not available/invalid as pan may be null and then join is not proper so deducteename may not match
        If blnIsMySql = False Then
            ' SQL Server UPDATE with a FROM join. For each return row of this assessee whose real
            ' PAN matches a 27EQ master row of the same assessee, the return's DeducteeName is
            ' overwritten with the master name where the two differ. No quarter or return type
            ' filter applies, so rows of every quarter in that tax year's table are updated.
            strCriteria = "Update " & strReturnTable & "   " &
                       "Set " & strReturnTable & ".DeducteeName=" & strDeducteeMasterTable & ".DeducteeName  " &
                       "From " & strDeducteeMasterTable & " " &
                       "Where   " &
                       "isnull(" & strReturnTable & ".PAN,'')=isnull(" & strDeducteeMasterTable & ".PAN,'') " &
                       "And " & strReturnTable & ".AssesseeNo = " & strDeducteeMasterTable & ".AssesseeNo " &
                       "And " & strReturnTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " " &
                       "And " & strDeducteeMasterTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " " &
                       "And ISNULL(" & strReturnTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                       "And ISNULL(" & strDeducteeMasterTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                       "And isnull(" & strReturnTable & ".DeducteeName,'') <> isnull(" & strDeducteeMasterTable & ".DeducteeName,'') " &
                       "And TDS_DeducteeDetails.FormNo='27EQ' "
        Else
            ' MySQL has no UPDATE ... FROM, so the same join is written as a multi-table UPDATE
            ' that lists both tables and keeps every condition in WHERE.
            strCriteria = "Update " & strReturnTable & ", " & strDeducteeMasterTable & "   " &
                       "Set " & strReturnTable & ".DeducteeName=" & strDeducteeMasterTable & ".DeducteeName  " &
                       "Where   " &
                       "ifnull(" & strReturnTable & ".PAN,'')=ifnull(" & strDeducteeMasterTable & ".PAN,'') " &
                       "And " & strReturnTable & ".AssesseeNo = " & strDeducteeMasterTable & ".AssesseeNo " &
                       "And " & strReturnTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " " &
                       "And " & strDeducteeMasterTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " " &
                       "And IfNULL(" & strReturnTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                       "And IfNULL(" & strDeducteeMasterTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') " &
                       "And ifnull(" & strReturnTable & ".DeducteeName,'') <> ifnull(" & strDeducteeMasterTable & ".DeducteeName,'') " &
                       "And TDS_DeducteeDetails.FormNo='27EQ' "
        End If
        ' Runs the name update directly. LoadDeducteeMaster then reloads, so the master grid shows
        ' the rows inserted by both passes.
        RunSql(strCriteria)
        LoadDeducteeMaster()
ExitProc:
        Exit Sub
ProcError:
        ' Closes a reader left open when an error struck mid-loop; a reader already closed by a
        ' finished pass is skipped by the IsClosed check.
        If drOpen IsNot Nothing AndAlso Not drOpen.IsClosed Then drOpen.Close()
        MsgBox("Error at frm143_NonSalaryTCS : AddDeducteeToDeducteeMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Writes each row of the challan grid to TDS_ComputationChallan. Rows whose column 1 holds a
    ''' ChallanID update the matching record, and rows with no ID become new records tagged with
    ''' this assessee, FY, quarter, form type 143 and return type. The grid is read twice because
    ''' the select used to load and save the table needs the existing IDs first.
    ''' </summary>
    Private Sub SaveChallanDetails()
        On Error GoTo ProcError
        Dim dt As New DataTable
        Dim drChallan As DataRow
        Dim strSQL As String
        Dim lngChallanID As Long
        Dim intLoop As Integer
        Dim strChallan As String = ""
        ' NonEmptyRowCount bounds both loops, so trailing blank rows are ignored. Only IDs above
        ' zero are joined. For example, IDs 12, blank and 15 give the list 12,15, and Val turns
        ' blank or non-numeric text into 0 so such rows are skipped.
        For intLoop = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(intLoop, 1).Value) > 0 Then
                If strChallan = "" Then
                    strChallan = Val(sprChallan_Sheet1.Cells(intLoop, 1).Value)
                Else
                    If sprChallan_Sheet1.Cells(intLoop, 1).Text <> "" Then
                        strChallan = strChallan & "," & Val(sprChallan_Sheet1.Cells(intLoop, 1).Value)
                    End If
                End If
            End If
        Next
        ' With existing IDs, the select loads just those challans; with none, every challan of the
        ' assessee is loaded. In both cases the same select text is later handed to UpdateDataSet,
        ' which saves the new and edited rows through it.
        If strChallan <> "" Then
            strSQL = "Select * From TDS_ComputationChallan  Where ChallanID IN(" & strChallan & ")"
        Else
            strSQL = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        End If
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationChallanTable()
        dt = Connect.GetTable(strSQL)
        For intLoop = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' A zero ID means a grid row that has not been saved yet. Only new rows get the header
            ' fields; existing rows keep their stored AssesseeNo, FY, quarter, form type and
            ' return type.
            lngChallanID = Val(sprChallan_Sheet1.Cells(intLoop, 1).Value)
            If lngChallanID = 0 Then
                drChallan = dt.NewRow
                drChallan.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drChallan.Item("FY") = lblFY.Text
                drChallan.Item("Quarter") = cboQuarter.Text
                drChallan.Item("FormType") = "143"
                drChallan.Item("ReturnType") = cboReturnType.Text
            Else
                ' The first row with this ChallanID is edited in place. If the ID is not in the
                ' loaded table, the (0) index raises an error, the handler reports it, and
                ' UpdateDataSet is never reached, so no grid row is saved.
                drChallan = dt.Select("ChallanID=" & lngChallanID)(0)
            End If
            'Challan Match Status 
            drChallan.Item("ChallanMatchStatus") = sprChallan_Sheet1.Cells(intLoop, 0).Text
            'Updation Mode
            drChallan.Item("UpdationMode") = sprChallan_Sheet1.Cells(intLoop, 2).Text
            'TDS Section
            drChallan.Item("TDSSection") = sprChallan_Sheet1.Cells(intLoop, 3).Text
            'TDS
            drChallan.Item("TDS") = Val(sprChallan_Sheet1.Cells(intLoop, 4).Value)
            'Surcharge
            drChallan.Item("Surcharge") = Val(sprChallan_Sheet1.Cells(intLoop, 5).Value)
            'Edu Cess
            drChallan.Item("EduCess") = Val(sprChallan_Sheet1.Cells(intLoop, 6).Value)
            'Interest
            drChallan.Item("Interest") = Val(sprChallan_Sheet1.Cells(intLoop, 7).Value)
            'Fees
            drChallan.Item("Fees") = Val(sprChallan_Sheet1.Cells(intLoop, 8).Value)
            'Other
            drChallan.Item("Other") = Val(sprChallan_Sheet1.Cells(intLoop, 9).Value)
            'Total Tax Deposited
            drChallan.Item("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intLoop, 10).Value)
            'Mode Of Deposite
            drChallan.Item("ModeOfDeposite") = sprChallan_Sheet1.Cells(intLoop, 11).Text
            'BSR Code
            drChallan.Item("BSRCode") = sprChallan_Sheet1.Cells(intLoop, 12).Text
            'ChallanNo
            drChallan.Item("ChallanNo") = sprChallan_Sheet1.Cells(intLoop, 13).Text
            'Date Of Deposit
            drChallan.Item("DateOfDeposit") = sprChallan_Sheet1.Cells(intLoop, 14).Text
            'Minor Head
            drChallan.Item("MinorHead") = sprChallan_Sheet1.Cells(intLoop, 15).Text
            'Interest2
            drChallan.Item("Interest2") = Val(sprChallan_Sheet1.Cells(intLoop, 16).Value)
            'Other2
            drChallan.Item("Other2") = Val(sprChallan_Sheet1.Cells(intLoop, 17).Value)
            'Major Head
            drChallan.Item("MajorHead") = sprChallan_Sheet1.Cells(intLoop, 18).Text
            'Pending Balance
            sprChallan_Sheet1.Cells(intLoop, 19).Text = ""
            ' The column 19 cell is only blanked on screen and has no field in the record; the
            ' pending balance is read from column 20.
            drChallan.Item("PendingBalance") = Val(sprChallan_Sheet1.Cells(intLoop, 20).Value)

            ' The Last fields in columns 21 to 24 are written only for Revised returns. For other
            ' types, an existing record keeps its stored values and a new record leaves them
            ' unset.
            If cboReturnType.Text = "Revised" Then
                'LastTotalTaxDeposited
                drChallan.Item("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(intLoop, 21).Value)
                'LastBSRCode
                drChallan.Item("LastBSRCode") = sprChallan_Sheet1.Cells(intLoop, 22).Text
                'LastChallanNo
                drChallan.Item("LastChallanNo") = sprChallan_Sheet1.Cells(intLoop, 23).Text
                'LastDateOfDeposit
                drChallan.Item("LastDateOfDeposit") = sprChallan_Sheet1.Cells(intLoop, 24).Text
            End If
            'Challan Date
            drChallan.Item("ChallanDate") = sprChallan_Sheet1.Cells(intLoop, 25).Text
            'Cheque No
            drChallan.Item("ChequeNo") = sprChallan_Sheet1.Cells(intLoop, 26).Text
            'Cheque Date
            drChallan.Item("ChequeDate") = sprChallan_Sheet1.Cells(intLoop, 27).Text
            'DrawanOnBank
            drChallan.Item("DrawanOnBank") = sprChallan_Sheet1.Cells(intLoop, 28).Text
            'ReceivingBank
            drChallan.Item("ReceivingBank") = sprChallan_Sheet1.Cells(intLoop, 29).Text

            ' New rows join dt only after every field is filled; existing rows already belong to
            ' dt and were changed in place.
            If lngChallanID = 0 Then
                dt.Rows.Add(drChallan)
            End If
        Next
        ' One UpdateDataSet call saves inserts and edits together, then LoadChallanDetails reloads
        ' the grid from the stored records.
        UpdateDataSet(strSQL, dt) 'Save the changes.
        LoadChallanDetails()
ExitProc:
        Exit Sub
ProcError:
        ' On error, the steps after the failing one, including the save and the reload, do not
        ' run, so the grid is not refreshed from the database.
        MsgBox("Error at frm143_NonSalaryTCS : SaveChallanDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

End Class
