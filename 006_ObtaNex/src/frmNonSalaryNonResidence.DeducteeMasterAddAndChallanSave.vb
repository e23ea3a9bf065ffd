' Builds Form 27Q deductee master entries from the non-resident transaction table of the year in
' lblFY, and saves the challan grid to TDS_ComputationChallan. AddDeducteeToDeducteeMaster reads
' the transactions for the assessee, quarter and return type shown on the form. It appends master
' rows for new PANs and for new names without a usable PAN, and saves after each pass. It then
' copies master names back onto matching transactions and reloads the master. SaveChallanDetails
' loads the challan rows that the grid refers to, edits or appends one row per grid line, saves,
' and reloads the grid.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

#Region "Get Deductee List in Call Back Event"
    Private Sub AddDeducteeToDeducteeMaster()
        Dim ssql As String, ssqla As String, StrTable As String

        Dim dtDeducteeMaster As New DataTable
        Dim drow As DataRow
        Dim span As String = ""

        ' Val reads only the leading number, so "12A" gives "12" and text with no leading digits
        ' gives "0"; the result goes into the SQL unquoted.
        Dim sAssNo As String = CStr(Val(lblAssesseeNo.Text))
        ' Doubling single quotes keeps the combo text inside the quoted SQL literals below.
        Dim sQuarter As String = Replace(cboQuarter.Text, "'", "''")
        Dim sReturnType As String = Replace(cboReturnType.Text, "'", "''")

        CheckDatabaseConnection()

        ' Reads the deductee table's columns with, as long as no assessee is numbered -1, no rows,
        ' so dtDeducteeMaster holds only the rows added below; ssql is reused as the select passed
        ' to UpdateDataSet.
        ssql = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        dtDeducteeMaster = GetTable(ssql)

        'PAN WISE----------------------------------------------------------

        If blnIsMySql = False Then
            StrTable = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"

            ' Takes transaction PANs that are not empty or a placeholder and that the master does
            ' not already hold for this assessee under 27Q. DISTINCT covers PAN, name and flag
            ' together, so one PAN can return several rows when its names or flags differ;
            ' ordering by PAN makes those rows adjacent for the loop.
            ssqla = "Select Distinct PAN, DeducteeName,PANFlag From " & StrTable & " Where AssesseeNo =" & sAssNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And PAN NOT IN( " & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & sAssNo & " And FormNo='27Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & ") And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            Dim drd As SqlDataReader = GetReader(ssqla)
            Do While drd.Read
                Dim span1 As String = drd("PAN")
                ' Adds only the first row of each PAN run. span starts as "" and these PANs are
                ' never empty, so the first row is always taken; for two rows with the same PAN
                ' and names X then Y, only X is stored.
                If span1 <> span Then
                    drow = dtDeducteeMaster.NewRow
                    drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drow("DeducteeName") = drd("DeducteeName")
                    drow("PAN") = span1
                    drow("Address1") = ""
                    drow("Address2") = ""
                    drow("Address3") = ""
                    drow("FormNo") = "27Q"
                    drow("Pin") = ""
                    drow("DeducteeID") = ""
                    ' The fourth character of the PAN picks Status; for "ABCPD1234E" it is "P",
                    ' giving "Individual". "G", and any letter not listed, leaves Status empty.
                    Dim span2 As String = Mid(span1, 4, 1)
                    Select Case span2
                        Case "A"
                            drow("Status") = "AOP"
                        Case "B"
                            drow("Status") = "BOI"
                        Case "C"
                            drow("Status") = "Private Company"
                        Case "F"
                            drow("Status") = "Firm"
                        Case "G"
                            drow("Status") = ""
                        Case "H"
                            drow("Status") = "HUF"
                        Case "L"
                            drow("Status") = "Local Authority"
                        Case "J"
                            drow("Status") = "Artificial Juridical Person"
                        Case "P"
                            drow("Status") = "Individual"
                        Case "T"
                            drow("Status") = "AOP (Trusts)"
                        Case Else
                            drow("Status") = ""
                    End Select
                    drow("Sex") = ""
                    drow("DOB") = ""
                    drow("Designation") = ""
                    drow("JoiningDate") = ""
                    drow("LeavingDate") = ""
                    drow("Branch") = ""
                    drow("ResStatus") = "Non-Resident"
                    ' A NULL PANFlag becomes "", so only a stored "Y" sets PANVerified to 1.
                    If Microsoft.VisualBasic.IIf(IsDBNull(drd("PANFlag")) = True, "", drd("PANFlag")) = "Y" Then
                        drow("PANVerified") = 1
                    Else
                        drow("PANVerified") = 0
                    End If
                    dtDeducteeMaster.Rows.Add(drow)
                End If
                span = span1
            Loop
            drd.Close()
        Else
            ' Same pass for MySQL, with backtick quoting and IFNULL in place of ISNULL; the two
            ' branches must be changed together.
            StrTable = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"

            ssqla = "Select Distinct PAN, DeducteeName,PANFlag From " & StrTable & " Where AssesseeNo =" & sAssNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And PAN NOT IN( " & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & sAssNo & " And FormNo='27Q' And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & ") And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
            Dim drd As MySqlDataReader = GetReaderMysql(ssqla)
            Do While drd.Read
                Dim span1 As String = drd("PAN")
                If span1 <> span Then
                    drow = dtDeducteeMaster.NewRow
                    drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drow("DeducteeName") = drd("DeducteeName")
                    drow("PAN") = span1
                    drow("Address1") = ""
                    drow("Address2") = ""
                    drow("Address3") = ""
                    drow("FormNo") = "27Q"
                    drow("Pin") = ""
                    drow("DeducteeID") = ""
                    Dim span2 As String = Mid(span1, 4, 1)
                    Select Case span2
                        Case "A"
                            drow("Status") = "AOP"
                        Case "B"
                            drow("Status") = "BOI"
                        Case "C"
                            drow("Status") = "Private Company"
                        Case "F"
                            drow("Status") = "Firm"
                        Case "G"
                            drow("Status") = ""
                        Case "H"
                            drow("Status") = "HUF"
                        Case "L"
                            drow("Status") = "Local Authority"
                        Case "J"
                            drow("Status") = "Artificial Juridical Person"
                        Case "P"
                            drow("Status") = "Individual"
                        Case "T"
                            drow("Status") = "AOP (Trusts)"
                        Case Else
                            drow("Status") = ""
                    End Select
                    drow("Sex") = ""
                    drow("DOB") = ""
                    drow("Designation") = ""
                    drow("JoiningDate") = ""
                    drow("LeavingDate") = ""
                    drow("Branch") = ""
                    drow("ResStatus") = "Non-Resident"
                    If Microsoft.VisualBasic.IIf(IsDBNull(drd("PANFlag")) = True, "", drd("PANFlag")) = "Y" Then
                        drow("PANVerified") = 1
                    Else
                        drow("PANVerified") = 0
                    End If
                    dtDeducteeMaster.Rows.Add(drow)
                End If
                span = span1
            Loop
            drd.Close()
        End If
        ' Saves the PAN-wise rows. AcceptChanges then marks them Unchanged, so the second save of
        ' this same table sends only the rows added by the name-wise pass.
        UpdateDataSet(ssql, dtDeducteeMaster)
        dtDeducteeMaster.AcceptChanges()

        'DEDUCTEE WISE-----------------------------
        Dim spname As String = ""
        Dim spname1 As String = ""

        If blnIsMySql = False Then
            ' Name-wise pass for transactions whose PAN is empty or a placeholder value, skipping
            ' names the master already holds with such a PAN under 27Q. DISTINCT covers name and
            ' PAN, so a name seen once with "" and once with "PANAPPLIED" returns two rows, and
            ' only the first of them reaches the master.
            ssqla = "Select Distinct DeducteeName,PAN From " & StrTable & " Where AssesseeNo =" & sAssNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And DeducteeName NOT IN( " & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & sAssNo & " And FormNo='27Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & ") And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "

            Dim drd As SqlDataReader = GetReader(ssqla)
            Do While drd.Read
                ' NULL names become "". Because spname1 also starts as "", an empty or NULL name
                ' on the first row adds nothing.
                spname = Microsoft.VisualBasic.IIf(IsDBNull(drd("DeducteeName")) = True, "", drd("DeducteeName"))
                If spname <> spname1 Then
                    drow = dtDeducteeMaster.NewRow
                    drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drow("DeducteeName") = spname
                    drow("PAN") = Microsoft.VisualBasic.IIf(IsDBNull(drd("PAN")) = True, "", drd("PAN"))
                    drow("Address1") = ""
                    drow("Address2") = ""
                    drow("Address3") = ""
                    drow("FormNo") = "27Q"
                    drow("Pin") = ""
                    drow("DeducteeID") = ""
                    ' With no real PAN there is no fourth character to read, so Status stays empty
                    ' and PANVerified is fixed at 0.
                    drow("Status") = ""
                    drow("Sex") = ""
                    drow("DOB") = ""
                    drow("Designation") = ""
                    drow("JoiningDate") = ""
                    drow("LeavingDate") = ""
                    drow("Branch") = ""
                    drow("ResStatus") = "Non-Resident"
                    drow("PANVerified") = 0
                    dtDeducteeMaster.Rows.Add(drow)
                End If
                spname1 = spname
            Loop
            drd.Close()
        Else
            ssqla = "Select Distinct DeducteeName,PAN From " & StrTable & " Where AssesseeNo =" & sAssNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And DeducteeName NOT IN( " & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & sAssNo & " And FormNo='27Q' And IfNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') " & ") And IfNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim drd As MySqlDataReader = GetReaderMysql(ssqla)
            Do While drd.Read
                spname = Microsoft.VisualBasic.IIf(IsDBNull(drd("DeducteeName")) = True, "", drd("DeducteeName"))
                If spname <> spname1 Then
                    drow = dtDeducteeMaster.NewRow
                    drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drow("DeducteeName") = spname
                    drow("PAN") = Microsoft.VisualBasic.IIf(IsDBNull(drd("PAN")) = True, "", drd("PAN"))
                    drow("Address1") = ""
                    drow("Address2") = ""
                    drow("Address3") = ""
                    drow("FormNo") = "27Q"
                    drow("Pin") = ""
                    drow("DeducteeID") = ""
                    drow("Status") = ""
                    drow("Sex") = ""
                    drow("DOB") = ""
                    drow("Designation") = ""
                    drow("JoiningDate") = ""
                    drow("LeavingDate") = ""
                    drow("Branch") = ""
                    drow("ResStatus") = "Non-Resident"
                    drow("PANVerified") = 0
                    dtDeducteeMaster.Rows.Add(drow)
                End If
                spname1 = spname
            Loop
            drd.Close()
        End If
        UpdateDataSet(ssql, dtDeducteeMaster)
        dtDeducteeMaster.AcceptChanges()

        'Update Deductee Master Details --------------
        Dim sTable1 As String = "TDS_DeducteeDetails"

        If blnIsMySql = False Then
            ' Overwrites DeducteeName in the transaction table with the master's name wherever the
            ' assessee matches, a real PAN matches, the names differ and the master row is 27Q.
            ' Quarter and return type are not filtered, so every quarter in this year's table is
            ' touched. SQL Server uses UPDATE ... FROM while MySQL uses a multi-table UPDATE.
            ssqla = "Update " & StrTable & "  " & " Set " & StrTable & ".DeducteeName=" & sTable1 & ".DeducteeName " & " From " & sTable1 & " " & "Where " & "  " & " isnull(" & StrTable & ".PAN,'')=isnull(" & sTable1 & ".PAN,'') And " & StrTable & ".AssesseeNo = " & sTable1 & ".AssesseeNo And " & StrTable & ".AssesseeNo =" & sAssNo & " And " & sTable1 & ".AssesseeNo =" & sAssNo & " And ISNULL(" & StrTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ISNULL(" & sTable1 & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And isnull(" & StrTable & ".DeducteeName,'') <> isnull(" & sTable1 & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='27Q' "
        Else
            ssqla = "Update " & StrTable & ", " & sTable1 & " Set " & StrTable & ".DeducteeName=" & sTable1 & ".DeducteeName " & "Where " & "  " & " ifnull(" & StrTable & ".PAN,'')=ifnull(" & sTable1 & ".PAN,'') And " & StrTable & ".AssesseeNo = " & sTable1 & ".AssesseeNo And " & StrTable & ".AssesseeNo =" & sAssNo & " And " & sTable1 & ".AssesseeNo =" & sAssNo & " And IFNULL(" & StrTable & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And IFNULL(" & sTable1 & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ifnull(" & StrTable & ".DeducteeName,'') <> ifnull(" & sTable1 & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='27Q' "
        End If
        RunSql(ssqla)

        ' Runs after both saves and the name update, so the reload sees the new master rows.
        LoadDeducteeMaster()

    End Sub
#End Region

    ''' <summary>
    ''' Saves every used line of sprChallan. Column 1 holds the ChallanID, where 0 or blank means a
    ''' new challan; the other columns map one to one onto challan fields.
    ''' </summary>
    Private Sub SaveChallanDetails()
        Dim dtMaster As New DataTable
        Dim drow As DataRow

        Dim i As Integer
        Dim lChallanID As Long
        Dim sChallanIDs As String = ""
        Dim sQuery As String


        ' Builds a comma list of existing IDs, so grid IDs 15, blank and 22 give "15,22". Blank
        ' IDs read as 0 and are left out here, and later become new rows.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(i, 1).Value) > 0 Then
                If sChallanIDs = "" Then
                    sChallanIDs = CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                Else
                    If sprChallan_Sheet1.Cells(i, 1).Text <> "" Then
                        sChallanIDs = sChallanIDs & "," & CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                    End If
                End If
            End If
        Next

        ' With no existing IDs in the grid, every challan of the assessee is loaded instead. This
        ' covers any year or quarter, but those rows are only a base for appending and none of
        ' them are edited.
        If sChallanIDs <> "" Then
            sQuery = "Select * From TDS_ComputationChallan " & " Where ChallanID IN(" & sChallanIDs & ")"
        Else
            sQuery = "Select * From TDS_ComputationChallan " & " Where AssesseeNo =" & CStr(Val(lblAssesseeNo.Text))
        End If

        CheckDatabaseConnection()
        CheckTDSComputationChallanTable()

        dtMaster = GetTable(sQuery)

        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' A zero ID stamps the new row with the assessee, year, quarter, form 27Q and return
            ' type. Existing rows keep the values they already have in these columns.
            lChallanID = Val(sprChallan_Sheet1.Cells(i, 1).Value)
            If lChallanID = 0 Then
                drow = dtMaster.NewRow
                drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                drow("FY") = lblFY.Text
                drow("Quarter") = cboQuarter.Text
                drow("FormType") = "27Q"
                drow("ReturnType") = cboReturnType.Text
            Else
                ' Every nonzero ID in column 1 must be among the loaded rows; otherwise Select
                ' returns an empty array and indexing (0) throws.
                drow = dtMaster.Select("ChallanID=" & lChallanID)(0)
            End If
            drow("ChallanMatchStatus") = sprChallan_Sheet1.Cells(i, 0).Text
            drow("UpdationMode") = sprChallan_Sheet1.Cells(i, 2).Text
            drow("TDSSection") = sprChallan_Sheet1.Cells(i, 3).Text
            ' Numeric columns go through Val, so blank or non-numeric cells are stored as 0.
            drow("TDS") = Val(sprChallan_Sheet1.Cells(i, 4).Value)
            drow("Surcharge") = Val(sprChallan_Sheet1.Cells(i, 5).Value)
            drow("EduCess") = Val(sprChallan_Sheet1.Cells(i, 6).Value)
            drow("Interest") = Val(sprChallan_Sheet1.Cells(i, 7).Value)
            drow("Fees") = Val(sprChallan_Sheet1.Cells(i, 8).Value)
            drow("Other") = Val(sprChallan_Sheet1.Cells(i, 9).Value)
            drow("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 10).Value)
            drow("ModeOfDeposite") = sprChallan_Sheet1.Cells(i, 11).Text
            drow("BSRCode") = sprChallan_Sheet1.Cells(i, 12).Text
            drow("ChallanNo") = sprChallan_Sheet1.Cells(i, 13).Text
            drow("DateOfDeposit") = sprChallan_Sheet1.Cells(i, 14).Text
            drow("MinorHead") = sprChallan_Sheet1.Cells(i, 15).Text
            drow("Interest2") = Val(sprChallan_Sheet1.Cells(i, 16).Value)
            drow("Other2") = Val(sprChallan_Sheet1.Cells(i, 17).Value)
            drow("MajorHead") = sprChallan_Sheet1.Cells(i, 18).Text
            ' Column 19 is cleared in the grid on each save and is not written to the row.
            sprChallan_Sheet1.Cells(i, 19).Text = ""
            drow("PendingBalance") = Val(sprChallan_Sheet1.Cells(i, 20).Value)

            ' The Last* fields are written only for a "Revised" return; for other returns,
            ' existing rows keep their stored values and new rows get the table defaults.
            If cboReturnType.Text = "Revised" Then
                drow("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 21).Value)
                drow("LastBSRCode") = sprChallan_Sheet1.Cells(i, 22).Text
                drow("LastChallanNo") = sprChallan_Sheet1.Cells(i, 23).Text
                drow("LastDateOfDeposit") = sprChallan_Sheet1.Cells(i, 24).Text
            End If

            drow("ChallanDate") = sprChallan_Sheet1.Cells(i, 25).Text
            drow("ChequeNo") = sprChallan_Sheet1.Cells(i, 26).Text
            drow("ChequeDate") = sprChallan_Sheet1.Cells(i, 27).Text
            drow("DrawanOnBank") = sprChallan_Sheet1.Cells(i, 28).Text
            drow("ReceivingBank") = sprChallan_Sheet1.Cells(i, 29).Text
            ' New rows are added only after all their fields are set. Existing rows were edited in
            ' place, so they are saved as updates.
            If lChallanID = 0 Then
                dtMaster.Rows.Add(drow)
            End If
        Next

        ' Saves the additions and edits under the same select that loaded them, then reloads the
        ' grid from the database so that inserted challans are read back from the table.
        UpdateDataSet(sQuery, dtMaster)
        LoadChallanDetails()
    End Sub

End Class
