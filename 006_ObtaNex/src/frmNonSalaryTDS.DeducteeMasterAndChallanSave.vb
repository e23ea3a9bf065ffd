' Copies deductees found in the non-salary transaction table for the current assessee, quarter and
' return type into the deductee master, then copies master names back onto matching transactions,
' and saves the challan grid into the challan table. Each save builds a DataTable from a SELECT,
' adds or edits rows in memory, and hands the same SELECT text and table to UpdateDataSet. Every
' query is written twice, once for SQL Server and once for MySQL, chosen by blnIsMySql. Both save
' routines end by reloading their grid.
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs two passes against the same in-memory master table, first for deductees with a real
    ''' PAN, keyed by PAN, then for deductees whose PAN is blank or a placeholder value, keyed by
    ''' name. After both passes it overwrites transaction names from the master and reloads the
    ''' deductee list. Any error closes the open reader and shows a message instead of propagating.
    ''' </summary>
    Private Sub AddDeducteeToDeducteeMaster()
        On Error GoTo ErrHandler
        Dim SqlCmdText, SqlDedCmdText, sqlTransactionTableName, sqlSelect As String
        Dim DeducteeMasterTable As DataTable
        Dim drDeductee As DataRow
        Dim PanNo As String = ""
        Dim drOpen As System.Data.IDataReader = Nothing
        ' Non-numeric label text yields 0 through Val, so the queries then match assessee 0.
        Dim lAssesseeNo As Long = CLng(Val(lblAssesseeNo.Text))
        Dim sQuarter As String = SqlText(cboQuarter.Text)
        Dim sReturnType As String = SqlText(cboReturnType.Text)

        ' AssesseeNo=-1 is used to get an empty table that still has the master's columns; this
        ' same text is later given to UpdateDataSet with the table, so the rows added below are
        ' what get written.
        SqlCmdText = "Select * From TDS_DeducteeDetails Where AssesseeNo=-1"
        DeducteeMasterTable = GetTable(SqlCmdText)
        If Not blnIsMySql Then
            ' The transaction table name depends on the financial year label; doubling "]" keeps
            ' the label text inside the bracketed identifier.
            sqlTransactionTableName = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text.Replace("]", "]]") & "]"
            ' Picks transactions with a real PAN that is not yet in the 26Q master for this
            ' assessee; blank, NULL and the three placeholder PAN values are excluded both in the
            ' outer query and in the subquery.
            SqlDedCmdText = "Select Distinct PAN, DeducteeName,PANFlag From " & sqlTransactionTableName & " Where AssesseeNo =" & lAssesseeNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And PAN NOT IN( " & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lAssesseeNo & " And FormNo='26Q' And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" & " And ISNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        Else
            ' MySQL quotes identifiers with backticks, so a backtick in the label is doubled
            ' instead.
            sqlTransactionTableName = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text.Replace("`", "``") & "`"
            SqlDedCmdText = "Select Distinct PAN, DeducteeName,PANFlag From " & sqlTransactionTableName & " Where AssesseeNo =" & lAssesseeNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And PAN NOT IN( " & " Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lAssesseeNo & " And FormNo='26Q' And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" & " And IfNULL(PAN,'') Not IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By PAN "
        End If
        If Not blnIsMySql Then
            Dim drPan As SqlDataReader = GetReader(SqlDedCmdText)
            ' Kept in drOpen so the error handler can close whichever reader is open when a
            ' failure occurs.
            drOpen = drPan
            Dim sPAN As String
            While drPan.Read()
                sPAN = drPan("PAN")
                ' DISTINCT covers PAN, name and flag together, so one PAN can come back several
                ' times when its name or flag differs. Because rows are ordered by PAN, repeats
                ' are adjacent and only the first one read is kept; for example, two rows with the
                ' same PAN and names "X" then "Y" give one master row named "X".
                If Not (sPAN = PanNo) Then
                    drDeductee = DeducteeMasterTable.NewRow
                    drDeductee("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee("DeducteeName") = drPan("DeducteeName")
                    drDeductee("PAN") = sPAN
                    drDeductee("Address1") = ""
                    drDeductee("Address2") = ""
                    drDeductee("Address3") = ""
                    drDeductee("FormNo") = "26Q"
                    drDeductee("Pin") = ""
                    drDeductee("DeducteeID") = ""

                    ' Status is taken from the PAN's fourth character, e.g. "H" gives "HUF" and
                    ' "C" gives "Private Company"; "G" and any unlisted character leave Status
                    ' empty.
                    Select Case Mid(sPAN, 4, 1)
                        Case "A" : drDeductee("Status") = "AOP"
                        Case "B" : drDeductee("Status") = "BOI"
                        Case "C" : drDeductee("Status") = "Private Company"
                        Case "F" : drDeductee("Status") = "Firm"
                        Case "G" : drDeductee("Status") = ""
                        Case "H" : drDeductee("Status") = "HUF"
                        Case "L" : drDeductee("Status") = "Local Authority"
                        Case "J" : drDeductee("Status") = "Artificial Juridical Person"
                        Case "P" : drDeductee("Status") = "Individual"
                        Case "T" : drDeductee("Status") = "AOP (Trusts)"
                        Case Else
                            drDeductee("Status") = ""
                    End Select

                    drDeductee("Sex") = ""
                    drDeductee("DOB") = ""
                    drDeductee("Designation") = ""
                    drDeductee("JoiningDate") = ""
                    drDeductee("LeavingDate") = ""
                    drDeductee("Branch") = ""
                    drDeductee("ResStatus") = "Resident"
                    ' A NULL flag is treated as "", so only an exact "Y" marks the PAN as
                    ' verified.
                    If IIf(IsDBNull(drPan("PANFlag")), "", drPan("PANFlag")) = "Y" Then
                        drDeductee("PANVerified") = 1
                    Else
                        drDeductee("PANVerified") = 0
                    End If
                    DeducteeMasterTable.Rows.Add(drDeductee)
                End If
                PanNo = sPAN
            End While
            drPan.Close()
        Else
            ' MySQL branch; builds master rows exactly as the SQL Server branch above does.
            Dim drPan As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(SqlDedCmdText)
            drOpen = drPan
            Dim sPAN As String
            While drPan.Read()
                sPAN = drPan("PAN")
                If Not (sPAN = PanNo) Then
                    drDeductee = DeducteeMasterTable.NewRow
                    drDeductee("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee("DeducteeName") = drPan("DeducteeName")
                    drDeductee("PAN") = sPAN
                    drDeductee("Address1") = ""
                    drDeductee("Address2") = ""
                    drDeductee("Address3") = ""
                    drDeductee("FormNo") = "26Q"
                    drDeductee("Pin") = ""
                    drDeductee("DeducteeID") = ""

                    Select Case Mid(sPAN, 4, 1)
                        Case "A" : drDeductee("Status") = "AOP"
                        Case "B" : drDeductee("Status") = "BOI"
                        Case "C" : drDeductee("Status") = "Private Company"
                        Case "F" : drDeductee("Status") = "Firm"
                        Case "G" : drDeductee("Status") = ""
                        Case "H" : drDeductee("Status") = "HUF"
                        Case "L" : drDeductee("Status") = "Local Authority"
                        Case "J" : drDeductee("Status") = "Artificial Juridical Person"
                        Case "P" : drDeductee("Status") = "Individual"
                        Case "T" : drDeductee("Status") = "AOP (Trusts)"
                        Case Else
                            drDeductee("Status") = ""
                    End Select

                    drDeductee("Sex") = ""
                    drDeductee("DOB") = ""
                    drDeductee("Designation") = ""
                    drDeductee("JoiningDate") = ""
                    drDeductee("LeavingDate") = ""
                    drDeductee("Branch") = ""
                    drDeductee("ResStatus") = "Resident"
                    If IIf(IsDBNull(drPan("PANFlag")), "", drPan("PANFlag")) = "Y" Then
                        drDeductee("PANVerified") = 1
                    Else
                        drDeductee("PANVerified") = 0
                    End If
                    DeducteeMasterTable.Rows.Add(drDeductee)
                End If
                PanNo = sPAN
            End While
            drPan.Close()
        End If
        ' Writes the PAN-keyed rows. AcceptChanges then marks them Unchanged, so the second
        ' UpdateDataSet on this same table does not treat them as new again.
        UpdateDataSet(SqlCmdText, DeducteeMasterTable)
        DeducteeMasterTable.AcceptChanges()

        ' strTempName holds the previous name so that repeated names can be skipped in the second
        ' pass.
        Dim DeducteeName As String = ""
        Dim strTempName As String = ""

        If Not blnIsMySql Then
            ' Second pass covers transactions whose PAN is blank, NULL or a placeholder, excluding
            ' names that already exist in the 26Q master with such a PAN.
            SqlDedCmdText = "Select Distinct DeducteeName,PAN From " & sqlTransactionTableName & " Where AssesseeNo =" & lAssesseeNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And DeducteeName NOT IN( " & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & lAssesseeNo & " And FormNo='26Q' And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" & " And ISNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim drDedName As SqlDataReader = GetReader(SqlDedCmdText)
            drOpen = drDedName

            While drDedName.Read()
                ' A NULL name becomes "", so at most one row with an empty name is added per run.
                DeducteeName = IIf(IsDBNull(drDedName("DeducteeName")), "", drDedName("DeducteeName"))
                ' The empty branch skips a name equal to the previous one; DISTINCT on name and
                ' PAN returns the same name once per different placeholder PAN, and only the first
                ' one read is kept.
                If DeducteeName = strTempName Then
                Else
                    drDeductee = DeducteeMasterTable.NewRow
                    drDeductee("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee("DeducteeName") = DeducteeName
                    ' The placeholder PAN value is stored as read, with NULL turned into "".
                    drDeductee("PAN") = IIf(IsDBNull(drDedName("PAN")), "", drDedName("PAN"))
                    drDeductee("Address1") = ""
                    drDeductee("Address2") = ""
                    drDeductee("Address3") = ""
                    drDeductee("FormNo") = "26Q"
                    drDeductee("Pin") = ""
                    drDeductee("DeducteeID") = ""
                    drDeductee("Status") = ""
                    drDeductee("Sex") = ""
                    drDeductee("DOB") = ""
                    drDeductee("Designation") = ""
                    drDeductee("JoiningDate") = ""
                    drDeductee("LeavingDate") = ""
                    drDeductee("Branch") = ""
                    drDeductee("ResStatus") = "Resident"
                    ' Without a usable PAN there is no character to derive Status from and nothing
                    ' to verify, so Status stays empty and PANVerified is 0.
                    drDeductee("PANVerified") = 0

                    DeducteeMasterTable.Rows.Add(drDeductee)
                End If
                strTempName = DeducteeName
            End While
            drDedName.Close()
        Else
            ' Same query as above with MySQL's IFNULL in place of ISNULL.
            SqlDedCmdText = "Select Distinct DeducteeName,PAN From " & sqlTransactionTableName & " Where AssesseeNo =" & lAssesseeNo & " And Quarter='" & sQuarter & "' And ReturnType='" & sReturnType & "' And DeducteeName NOT IN( " & " Select Distinct DeducteeName From TDS_DeducteeDetails Where AssesseeNo = " & lAssesseeNo & " And FormNo='26Q' And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') )" & " And IFNULL(PAN,'') IN('','PANAPPLIED','PANNOTAVBL','PANINVALID') Order By DeducteeName "
            Dim drDedName As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(SqlDedCmdText)
            drOpen = drDedName

            ' MySQL branch; same skip-adjacent-name logic as the SQL Server loop.
            While drDedName.Read()
                DeducteeName = IIf(IsDBNull(drDedName("DeducteeName")), "", drDedName("DeducteeName"))
                If DeducteeName = strTempName Then
                Else
                    drDeductee = DeducteeMasterTable.NewRow
                    drDeductee("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drDeductee("DeducteeName") = DeducteeName
                    drDeductee("PAN") = IIf(IsDBNull(drDedName("PAN")), "", drDedName("PAN"))
                    drDeductee("Address1") = ""
                    drDeductee("Address2") = ""
                    drDeductee("Address3") = ""
                    drDeductee("FormNo") = "26Q"
                    drDeductee("Pin") = ""
                    drDeductee("DeducteeID") = ""
                    drDeductee("Status") = ""
                    drDeductee("Sex") = ""
                    drDeductee("DOB") = ""
                    drDeductee("Designation") = ""
                    drDeductee("JoiningDate") = ""
                    drDeductee("LeavingDate") = ""
                    drDeductee("Branch") = ""
                    drDeductee("ResStatus") = "Resident"
                    drDeductee("PANVerified") = 0

                    DeducteeMasterTable.Rows.Add(drDeductee)
                End If
                strTempName = DeducteeName
            End While
            drDedName.Close()
        End If
        ' Writes only the name-keyed rows, since the earlier rows were already accepted.
        UpdateDataSet(SqlCmdText, DeducteeMasterTable)
        DeducteeMasterTable.AcceptChanges()

        sqlSelect = "TDS_DeducteeDetails"
        If Not blnIsMySql Then
            ' Joins transactions to the master on matching real PAN and assessee and replaces the
            ' transaction name where it differs, so the master name wins. There is no Quarter or
            ' ReturnType filter, so every quarter of this assessee in that year's table is
            ' updated.
            SqlDedCmdText = "Update " & sqlTransactionTableName & "   Set " & sqlTransactionTableName & ".DeducteeName=" & sqlSelect & ".DeducteeName  From " & sqlSelect & " Where   isnull(" & sqlTransactionTableName & ".PAN,'')=isnull(" & sqlSelect & ".PAN,'') And " & sqlTransactionTableName & ".AssesseeNo = " & sqlSelect & ".AssesseeNo And " & sqlTransactionTableName & ".AssesseeNo =" & lAssesseeNo & " And " & sqlSelect & ".AssesseeNo =" & lAssesseeNo & " And ISNULL(" & sqlTransactionTableName & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ISNULL(" & sqlSelect & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And isnull(" & sqlTransactionTableName & ".DeducteeName,'') <> isnull(" & sqlSelect & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='26Q' "
            RunSql(SqlDedCmdText)
        Else
            ' MySQL form of the same join update, using the multi-table UPDATE syntax in place of
            ' UPDATE ... FROM.
            SqlDedCmdText = "Update " & sqlTransactionTableName & "," & sqlSelect & "   Set " & sqlTransactionTableName & ".DeducteeName=" & sqlSelect & ".DeducteeName  Where   ifnull(" & sqlTransactionTableName & ".PAN,'')=ifnull(" & sqlSelect & ".PAN,'') And " & sqlTransactionTableName & ".AssesseeNo = " & sqlSelect & ".AssesseeNo And " & sqlTransactionTableName & ".AssesseeNo =" & lAssesseeNo & " And " & sqlSelect & ".AssesseeNo =" & lAssesseeNo & " And IfNULL(" & sqlTransactionTableName & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And IfNULL(" & sqlSelect & ".PAN,'') Not IN ('','PANAPPLIED','PANNOTAVBL','PANINVALID') And ifnull(" & sqlTransactionTableName & ".DeducteeName,'') <> ifnull(" & sqlSelect & ".DeducteeName,'') And TDS_DeducteeDetails.FormNo='26Q' "
            RunSql(SqlDedCmdText)
        End If

        LoadDeducteeMaster()

ExitHandler:
        Exit Sub
ErrHandler:
        ' A failure can occur mid-read; closing the reader here keeps it from being left open
        ' after the handler resumes.
        If drOpen IsNot Nothing AndAlso Not drOpen.IsClosed Then drOpen.Close()
        MsgBox("Error at frmNonSalaryTDS : AddDeducteeToDeducteeMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Prepares text for use inside single-quoted SQL literals. Nothing becomes "", quotes are
    ''' doubled (O'Brien becomes O''Brien), and on MySQL backslashes are also doubled because MySQL
    ''' treats them as escapes in strings.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim s As String = If(value, "")
        If blnIsMySql Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function
#Region "Save Challan Details"

    ''' <summary>
    ''' Writes every non-empty row of the challan grid to TDS_ComputationChallan. Rows whose column
    ''' 1 holds a challan ID update that record; rows with 0 there become new records for the
    ''' current assessee, year, quarter and return type.
    ''' </summary>
    Private Sub SaveChallanDetails()
        On Error GoTo ErrHandler
        Dim ChallanTable As New DataTable
        Dim dr As DataRow
        Dim i As Integer
        Dim SqlCmdText As String
        Dim ChallanID As Long
        Dim SqlChallanId As String = ""


        ' Builds a comma list of existing challan IDs from column 1; CLng(Val(...)) leaves only
        ' whole numbers in the IN list, e.g. cells 12 and 15.0 give "12,15".
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(i, 1).Value) > 0 Then
                If SqlChallanId = "" Then
                    SqlChallanId = CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                Else
                    SqlChallanId = SqlChallanId & "," & CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                End If
            End If
        Next
        ' With IDs, only those records are loaded, which is what the Select lookup below needs.
        ' With none, all of the assessee's challans are loaded; they are left untouched and the
        ' table only serves as the target for new rows.
        If SqlChallanId <> "" Then
            SqlCmdText = "Select * From TDS_ComputationChallan  Where ChallanID IN(" & SqlChallanId & ")"
        Else
            SqlCmdText = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text))
        End If
        ' The connection and challan-table checks run before the table is fetched.
        CheckDatabaseConnection()

        CheckTDSComputationChallanTable()

        ChallanTable = GetTable(SqlCmdText)

        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' A zero or non-numeric ID means the grid row has not been saved yet; assessee, year,
            ' quarter, form and return type are set only for such new rows.
            ChallanID = CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value))
            If ChallanID = 0 Then
                dr = ChallanTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("FY") = lblFY.Text
                dr("Quarter") = cboQuarter.Text
                dr("FormType") = "26Q"
                dr("ReturnType") = cboReturnType.Text
            Else
                ' Assumes the ID is among those loaded by the IN list built from the same cells;
                ' Select returns a live row, so the edits below change it in place.
                dr = ChallanTable.Select("ChallanID=" & ChallanID)(0)
            End If
            dr("ChallanMatchStatus") = sprChallan_Sheet1.Cells(i, 0).Text
            dr("UpdationMode") = sprChallan_Sheet1.Cells(i, 2).Text
            dr("TDSSection") = sprChallan_Sheet1.Cells(i, 3).Text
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

            ' Column 19 is blanked in the grid and not stored.
            sprChallan_Sheet1.Cells(i, 19).Text = ""

            dr("PendingBalance") = Val(sprChallan_Sheet1.Cells(i, 20).Value)
            ' The Last* fields come from columns 21 to 24 and are written only for a "Revised"
            ' return; otherwise any stored values are kept.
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
            ' New rows are added only after all fields are filled; edited rows are already in the
            ' table.
            If ChallanID = 0 Then
                ChallanTable.Rows.Add(dr)
            End If
        Next
        ' Uses the same SELECT text that loaded the table, then reloads the grid so newly added
        ' challans get their IDs shown.
        UpdateDataSet(SqlCmdText, ChallanTable)
        LoadChallanDetails()
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmNonSalaryTDS : SaveChallanDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub
#End Region


End Class
