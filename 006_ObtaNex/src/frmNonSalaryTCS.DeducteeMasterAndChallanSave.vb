' Builds and saves a return's deductee master entries and challan rows from the current quarter's
' TCS transactions and the challan grid, for either SQL Server or MySQL depending on blnIsMySql.
' AddDeducteeToDeducteeMaster adds missing PAN holders and then missing no-PAN names to
' TDS_DeducteeDetails. It then copies master names back onto matching transaction rows and reloads
' the master. SaveChallanDetails maps each challan grid row onto a new or existing
' TDS_ComputationChallan row, writes them in one UpdateDataSet call and reloads the grid. Both
' routines report errors in a message box and exit without rethrowing.
Imports FarPoint.Win.Spread
Imports MySql.Data

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two insert passes share one DataTable, then an UPDATE syncs names back; the order matters
    ''' because the second pass and the UPDATE both read master rows written by the earlier steps.
    ''' </summary>
    Private Sub AddDeducteeToDeducteeMaster()
        On Error GoTo Err_Handler
        Dim strPAN, strTablename As String
        Dim tblDeducteMaster As New DataTable
        Dim drDeducteMaster As DataRow
        Dim strSQL As String
        Dim strChkPAN As String = ""
        Dim strPrevPAN As String = ""
        ' Holds whichever provider reader is open, typed as IDataReader, so Err_Handler can close
        ' it for either database.
        Dim drOpen As System.Data.IDataReader = Nothing

        Call DataGateway.CheckDatabaseConnection()

        ' AssesseeNo=-1 is used to get the master's columns with no rows. The same query text is
        ' later handed to UpdateDataSet with the rows added here.
        strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        tblDeducteMaster = GetTable(strSQL)

        Dim strPANCategory As String

        Dim strDeducteeName As String
        If blnIsMySql = False Then
            ' The per-year table name comes from lblFY; doubling "]" keeps that text inside the
            ' bracketed identifier, just as doubling the backtick does for MySQL.
            strTablename = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text.Replace("]", "]]") & "]"

            ' Picks PANs in this quarter and return type that are real PANs (not blank or a
            ' PANAPPLIED/PANNOTAVBL/PANINVALID marker) and not yet in the 27EQ master. Ordering by
            ' PAN lets the loop spot repeats.
            strPAN = "Select Distinct PAN, DeducteeName,PANFlag From " & strTablename _
                & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) _
                & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType='" & SqlText(cboReturnType.Text) & "' And" _
                & " PAN NOT IN( " _
                & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                & " ) And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        Else
            strTablename = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text.Replace("`", "``") & "`"
            strPAN = "Select Distinct PAN, DeducteeName,PANFlag From " & strTablename _
                & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) _
                & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType='" & SqlText(cboReturnType.Text) & "' And" _
                & " PAN NOT IN( " _
                & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                & " ) And IFNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        End If

        If blnIsMySql = False Then
            Dim dtr As SqlClient.SqlDataReader = GetReader(strPAN)
            drOpen = dtr
            ' DISTINCT covers the whole (PAN, name, flag) tuple, so one PAN can come back several
            ' times. Only its first row is added and later ones are skipped by the strPrevPAN
            ' check. strPrevPAN starting empty is harmless because blank PANs are filtered out.
            Do While dtr.Read = True
                strChkPAN = dtr.Item("PAN")
                '---Add New PAN to Deductee Master----
                If strChkPAN <> strPrevPAN Then
                    drDeducteMaster = tblDeducteMaster.NewRow
                    drDeducteMaster("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeducteMaster("DeducteeName") = dtr.Item("DeducteeName")
                    drDeducteMaster("PAN") = strChkPAN
                    drDeducteMaster("Address1") = ""
                    drDeducteMaster("Address2") = ""
                    drDeducteMaster("Address3") = ""
                    drDeducteMaster("FormNo") = "27EQ"
                    drDeducteMaster("Pin") = ""
                    drDeducteMaster("DeducteeID") = ""
                    ' The fourth PAN character picks the Status text, e.g. "ABCPX1234Y" gives "P",
                    ' so Individual. A PAN shorter than four characters gives "" and falls to Case
                    ' Else.
                    strPANCategory = Mid(strChkPAN, 4, 1)
                    Select Case strPANCategory
                        Case "A"
                            drDeducteMaster("Status") = "AOP"
                        Case "B"
                            drDeducteMaster("Status") = "BOI"
                        Case "C"
                            drDeducteMaster("Status") = "Private Company"
                        Case "F"
                            drDeducteMaster("Status") = "Firm"
                        Case "G"
                            drDeducteMaster("Status") = ""
                        Case "H"
                            drDeducteMaster("Status") = "HUF"
                        Case "L"
                            drDeducteMaster("Status") = "Local Authority"
                        Case "J"
                            drDeducteMaster("Status") = "Artificial Juridical Person"
                        Case "P"
                            drDeducteMaster("Status") = "Individual"
                        Case "T"
                            drDeducteMaster("Status") = "AOP (Trusts)"
                        Case Else
                            drDeducteMaster("Status") = ""
                    End Select
                    drDeducteMaster("Sex") = ""
                    drDeducteMaster("DOB") = ""
                    drDeducteMaster("Designation") = ""
                    drDeducteMaster("JoiningDate") = ""
                    drDeducteMaster("LeavingDate") = ""
                    drDeducteMaster("Branch") = ""
                    drDeducteMaster("ResStatus") = "Resident"
                    ' A NULL PANFlag is turned into "" so the comparison does not fail. Only "Y"
                    ' marks the PAN as verified.
                    If IIf(IsDBNull(dtr.Item("PANFlag")), "", dtr.Item("PANFlag")) = "Y" Then
                        drDeducteMaster("PANVerified") = 1
                    Else
                        drDeducteMaster("PANVerified") = 0
                    End If
                    tblDeducteMaster.Rows.Add(drDeducteMaster)
                End If
                strPrevPAN = strChkPAN
            Loop
            dtr.Close()
        Else
            ' Mirrors the SQL Server loop above through the MySQL reader. Any change to the row
            ' fields has to be made in both branches.
            Dim dtr As MySqlClient.MySqlDataReader = GetReaderMysql(strPAN)
            drOpen = dtr
            Do While dtr.Read = True
                strChkPAN = dtr.Item("PAN")
                '---Add New PAN to Deductee Master----
                If strChkPAN <> strPrevPAN Then
                    drDeducteMaster = tblDeducteMaster.NewRow
                    drDeducteMaster("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeducteMaster("DeducteeName") = dtr.Item("DeducteeName")
                    drDeducteMaster("PAN") = strChkPAN
                    drDeducteMaster("Address1") = ""
                    drDeducteMaster("Address2") = ""
                    drDeducteMaster("Address3") = ""
                    drDeducteMaster("FormNo") = "27EQ"
                    drDeducteMaster("Pin") = ""
                    drDeducteMaster("DeducteeID") = ""
                    strPANCategory = Mid(strChkPAN, 4, 1)
                    Select Case strPANCategory
                        Case "A"
                            drDeducteMaster("Status") = "AOP"
                        Case "B"
                            drDeducteMaster("Status") = "BOI"
                        Case "C"
                            drDeducteMaster("Status") = "Private Company"
                        Case "F"
                            drDeducteMaster("Status") = "Firm"
                        Case "G"
                            drDeducteMaster("Status") = ""
                        Case "H"
                            drDeducteMaster("Status") = "HUF"
                        Case "L"
                            drDeducteMaster("Status") = "Local Authority"
                        Case "J"
                            drDeducteMaster("Status") = "Artificial Juridical Person"
                        Case "P"
                            drDeducteMaster("Status") = "Individual"
                        Case "T"
                            drDeducteMaster("Status") = "AOP (Trusts)"
                        Case Else
                            drDeducteMaster("Status") = ""
                    End Select
                    drDeducteMaster("Sex") = ""
                    drDeducteMaster("DOB") = ""
                    drDeducteMaster("Designation") = ""
                    drDeducteMaster("JoiningDate") = ""
                    drDeducteMaster("LeavingDate") = ""
                    drDeducteMaster("Branch") = ""
                    drDeducteMaster("ResStatus") = "Resident"
                    If IIf(IsDBNull(dtr.Item("PANFlag")), "", dtr.Item("PANFlag")) = "Y" Then
                        drDeducteMaster("PANVerified") = 1
                    Else
                        drDeducteMaster("PANVerified") = 0
                    End If
                    tblDeducteMaster.Rows.Add(drDeducteMaster)
                End If
                strPrevPAN = strChkPAN
            Loop
            dtr.Close()
        End If

        ' AcceptChanges marks the saved PAN rows unchanged, so the second UpdateDataSet on this
        ' same table only pushes the no-PAN rows added below.
        Call UpdateDataSet(strSQL, tblDeducteMaster)
        tblDeducteMaster.AcceptChanges()

        '---Add Blank Name Deductee Not Having PAN----
        Dim strName As String = ""
        Dim strChkName As String = ""

        If blnIsMySql = False Then
            ' Selects names whose PAN is blank or a marker and that have no no-PAN 27EQ master
            ' entry yet. Ordering by name lets the loop skip a name repeated with different PAN
            ' markers.
            strPAN = "Select Distinct DeducteeName,PAN From " & strTablename _
                & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) _
                & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType='" & SqlText(cboReturnType.Text) & "' And" _
                & " DeducteeName NOT IN( " _
                & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                & " ) And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim dtr As SqlClient.SqlDataReader = GetReader(strPAN)
            drOpen = dtr
            Do While dtr.Read = True
                ' A NULL name becomes "". Since strChkName also starts as "", a blank name at the
                ' top of the list equals it and is not added.
                strName = IIf(IsDBNull(dtr.Item("DeducteeName")), "", dtr.Item("DeducteeName"))

                If strName <> strChkName Then
                    drDeducteMaster = tblDeducteMaster.NewRow
                    drDeducteMaster("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeducteMaster("DeducteeName") = strName
                    ' Keeps whichever marker or blank PAN came with the first row for this name,
                    ' e.g. PANAPPLIED.
                    drDeducteMaster("PAN") = IIf(IsDBNull(dtr.Item("PAN")), "", dtr.Item("PAN"))
                    drDeducteMaster("Address1") = ""
                    drDeducteMaster("Address2") = ""
                    drDeducteMaster("Address3") = ""
                    drDeducteMaster("FormNo") = "27EQ"
                    drDeducteMaster("Pin") = ""
                    drDeducteMaster("DeducteeID") = ""
                    drDeducteMaster("Status") = ""
                    drDeducteMaster("Sex") = ""
                    drDeducteMaster("DOB") = ""
                    drDeducteMaster("Designation") = ""
                    drDeducteMaster("JoiningDate") = ""
                    drDeducteMaster("LeavingDate") = ""
                    drDeducteMaster("Branch") = ""
                    drDeducteMaster("ResStatus") = "Resident"
                    drDeducteMaster("PANVerified") = 0
                    tblDeducteMaster.Rows.Add(drDeducteMaster)
                End If
                strChkName = strName

            Loop
            dtr.Close()
        Else
            ' Same query as the SQL Server branch, with IFNULL instead of ISNULL.
            strPAN = "Select Distinct DeducteeName,PAN From " & strTablename _
                & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) _
                & " And Quarter='" & SqlText(cboQuarter.Text) & "' And ReturnType='" & SqlText(cboReturnType.Text) & "' And" _
                & " DeducteeName NOT IN( " _
                & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27EQ' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID')" _
                & " ) And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim dtr As MySqlClient.MySqlDataReader = GetReaderMysql(strPAN)
            drOpen = dtr
            Do While dtr.Read = True
                strName = IIf(IsDBNull(dtr.Item("DeducteeName")), "", dtr.Item("DeducteeName"))
                If strName <> strChkName Then
                    drDeducteMaster = tblDeducteMaster.NewRow
                    drDeducteMaster("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeducteMaster("DeducteeName") = strName
                    drDeducteMaster("PAN") = IIf(IsDBNull(dtr.Item("PAN")), "", dtr.Item("PAN"))
                    drDeducteMaster("Address1") = ""
                    drDeducteMaster("Address2") = ""
                    drDeducteMaster("Address3") = ""
                    drDeducteMaster("FormNo") = "27EQ"
                    drDeducteMaster("Pin") = ""
                    drDeducteMaster("DeducteeID") = ""
                    drDeducteMaster("Status") = ""
                    drDeducteMaster("Sex") = ""
                    drDeducteMaster("DOB") = ""
                    drDeducteMaster("Designation") = ""
                    drDeducteMaster("JoiningDate") = ""
                    drDeducteMaster("LeavingDate") = ""
                    drDeducteMaster("Branch") = ""
                    drDeducteMaster("ResStatus") = "Resident"
                    drDeducteMaster("PANVerified") = 0
                    tblDeducteMaster.Rows.Add(drDeducteMaster)
                End If
                strChkName = strName
            Loop
            dtr.Close()
        End If
        ' Saves only the rows added in the no-PAN pass, because the PAN rows were accepted after
        ' the first save.
        Call UpdateDataSet(strSQL, tblDeducteMaster)
        tblDeducteMaster.AcceptChanges()


        '---Update 27EQ Deductee Name from Deductee Master-----
        Dim strMasterTable As String = "TDS_DeducteeDetails"

        If blnIsMySql = False Then
            ' SQL Server UPDATE…FROM join. For this assessee, a transaction row with a real PAN
            ' takes the 27EQ master's name for the same PAN wherever the names differ. Rows with
            ' blank or marker PANs are left alone.
            strSQL = "Update " & strTablename & "   Set " & strTablename & ".DeducteeName=" & strMasterTable & ".DeducteeName  From " & strMasterTable _
                & " Where   isnull(" & strTablename & ".PAN,'')=isnull(" & strMasterTable & ".PAN,'') And " & strTablename & ".AssesseeNo = " & strMasterTable & ".AssesseeNo And " & strTablename & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And " & strMasterTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ISNULL(" & strTablename & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ISNULL(" & strMasterTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And isnull(" & strTablename & ".DeducteeName,'') <> isnull(" & strMasterTable & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='27EQ' "
        Else
            ' MySQL has no UPDATE…FROM, so both tables are listed in the UPDATE clause. The join
            ' and filter conditions are the same as the SQL Server form.
            strSQL = "Update " & strTablename & ", " & strMasterTable & "   Set " & strTablename & ".DeducteeName=" & strMasterTable & ".DeducteeName " _
                & " Where   ifnull(" & strTablename & ".PAN,'')=ifnull(" & strMasterTable & ".PAN,'') And " & strTablename & ".AssesseeNo = " & strMasterTable & ".AssesseeNo And " & strTablename & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And " & strMasterTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And IfNULL(" & strTablename & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And IfNULL(" & strMasterTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ifnull(" & strTablename & ".DeducteeName,'') <> ifnull(" & strMasterTable & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='27EQ' "
        End If
        Call RunSQL(strSQL)

        ' Reloads the master view so it shows the rows inserted above.
        Call LoadDeducteeMaster()
Exit_Handler:
        Exit Sub
Err_Handler:
        ' If an error happened while a reader was open, it is closed here. IsClosed guards the
        ' case where the reader was already closed normally but drOpen still points to it.
        If drOpen IsNot Nothing AndAlso Not drOpen.IsClosed Then drOpen.Close()
        MsgBox("Error at frmNonSalaryTCS : AddDeducteeToDeducteeMaster " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Column 1 of the challan grid holds the stored ChallanID; 0 or empty means a new challan.
    ''' Existing rows are loaded, edited in place and saved together with the new ones.
    ''' </summary>
    Private Sub SaveChallanDetails()
        On Error GoTo Err_Handler

        Dim DT As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim strSQL As String
        Dim intChallanID As Long
        Dim strChallanID As String = ""

        ' Builds an integer list of the positive IDs for the IN clause, e.g. grid IDs 12, 0 and 15
        ' give "12,15". CLng drops any fraction Val returns.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(i, 1).Value) > 0 Then
                If strChallanID = "" Then
                    strChallanID = CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)).ToString
                Else
                    If sprChallan_Sheet1.Cells(i, 1).Text <> "" Then
                        strChallanID = strChallanID & "," & CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)).ToString
                    End If
                End If
            End If
        Next
        If strChallanID <> "" Then
            strSQL = "Select * From TDS_ComputationChallan  Where ChallanID IN(" & strChallanID & ")"
        Else
            ' With no saved challans in the grid, the query loads the assessee's challans. All
            ' grid rows then become new rows, and the query still gives UpdateDataSet its table.
            strSQL = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        End If

        Call DataGateway.CheckDatabaseConnection()

        ' Runs before the challan table is read, so the query and the column names below depend on
        ' the table being in the state it sets up.
        Call CheckTDSComputationChallanTable()

        DT = GetTable(strSQL)
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Val turns an empty or non-numeric cell into 0, so such rows are treated as new
            ' challans.
            intChallanID = Val(sprChallan_Sheet1.Cells(i, 1).Value)
            If intChallanID = 0 Then
                ' New rows get the key fields here (assessee, year, quarter, form 27EQ, return
                ' type); existing rows keep theirs.
                dr = DT.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("FY") = lblFY.Text
                dr("Quarter") = cboQuarter.Text
                dr("FormType") = "27EQ"

                dr("ReturnType") = cboReturnType.Text
            Else
                ' Takes the loaded row with this ID. If none matches, indexing (0) raises an
                ' error, Err_Handler shows it, and nothing is saved.
                dr = DT.Select("ChallanID=" & intChallanID)(0)
            End If
            dr("ChallanMatchStatus") = sprChallan_Sheet1.Cells(i, 0).Text
            dr("UpdationMode") = sprChallan_Sheet1.Cells(i, 2).Text
            dr("TDSSection") = sprChallan_Sheet1.Cells(i, 3).Text
            ' Amount cells go through Val, so a blank or non-numeric entry is stored as 0. Text
            ' columns store the cell text as shown.
            dr("TDS") = Val(sprChallan_Sheet1.Cells(i, 4).Value)
            dr("Surcharge") = Val(sprChallan_Sheet1.Cells(i, 5).Value)
            dr("EduCess") = Val(sprChallan_Sheet1.Cells(i, 6).Value)
            dr("Interest") = Val(sprChallan_Sheet1.Cells(i, 7).Value)
            dr("Fees") = Val(sprChallan_Sheet1.Cells(i, 8).Value)
            dr("Other") = Val(sprChallan_Sheet1.Cells(i, 9).Value)

            dr("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 10).Value)
            dr("ModeOfDeposite") = sprChallan_Sheet1.Cells(i, 11).Text
            dr("BSRCode") = sprChallan_Sheet1.Cells(i, 12).Text
            dr("ChallanNo") = sprChallan_Sheet1.Cells(i, 13).Text
            dr("DateOfDeposit") = sprChallan_Sheet1.Cells(i, 14).Text
            dr("MinorHead") = sprChallan_Sheet1.Cells(i, 15).Text
            dr("Interest2") = Val(sprChallan_Sheet1.Cells(i, 16).Value)
            dr("Other2") = Val(sprChallan_Sheet1.Cells(i, 17).Value)
            dr("MajorHead") = sprChallan_Sheet1.Cells(i, 18).Text

            ' Column 19 is only cleared in the grid, not copied to the row. Column 20 feeds
            ' PendingBalance.
            sprChallan_Sheet1.Cells(i, 19).Text = ""
            dr("PendingBalance") = Val(sprChallan_Sheet1.Cells(i, 20).Value)

            ' The Last* values from columns 21–24 are written only for a Revised return; other
            ' return types leave those fields as loaded or as the new row's defaults.
            If cboReturnType.Text = "Revised" Then
                dr("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 21).Value)
                dr("LastBSRCode") = sprChallan_Sheet1.Cells(i, 22).Text
                dr("LastChallanNo") = sprChallan_Sheet1.Cells(i, 23).Text
                dr("LastDateOfDeposit") = sprChallan_Sheet1.Cells(i, 24).Text
            End If

            dr("ChallanDate") = sprChallan_Sheet1.Cells(i, 25).Text
            dr("ChequeNo") = sprChallan_Sheet1.Cells(i, 26).Text
            dr("ChequeDate") = sprChallan_Sheet1.Cells(i, 27).Text
            dr("DrawanOnBank") = sprChallan_Sheet1.Cells(i, 28).Text
            dr("ReceivingBank") = sprChallan_Sheet1.Cells(i, 29).Text
            ' A new row is added only after all its fields are filled. Existing rows already
            ' belong to DT and are tracked as modified.
            If intChallanID = 0 Then DT.Rows.Add(dr)
        Next
        ' A single UpdateDataSet call writes both inserts and edits for the same query.
        ' LoadChallanDetails then refills the grid from the database.
        Call UpdateDataSet(strSQL, DT)
        Call LoadChallanDetails()
Exit_Handler:
        Exit Sub
Err_Handler:
        ' No reader is opened here, so the handler only reports the error. Rows already changed in
        ' DT are dropped when the routine exits.
        MsgBox("Error at frmNonSalaryTCS : SaveChallanDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
End Class
