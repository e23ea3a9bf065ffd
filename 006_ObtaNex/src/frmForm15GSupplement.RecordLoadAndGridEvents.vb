' Loads a Form 15G supplement's saved basic-detail and income-detail rows into two spreadsheet
' grids for the chosen assessee, FY, quarter and return type, and handles user edits in those
' grids. LoadDetails is the entry point: for a Revised return it first fills the acknowledgement
' number, then loads the basic grid, then the income grid. That order matters because the Revised
' income load reads assessee names from the basic grid. A Tag in column 0 of each row marks
' change: loading sets it to empty for fetched rows, and edits, pastes and combo choices set it to
' "1", most of them also raising the shared blnFormChange flag. Combo choices on the name or PAN
' column fill the other address and status cells from one of three in-memory tables, picked by
' cboPANList.
Imports System.Windows.Forms
Imports System.Data
Imports System.Math
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the basic-details grid for the current selection, with three outcomes. If saved rows
    ''' exist for a Revised return, or the return is Original, the rows are bound and marked
    ''' unchanged. If the return is Revised and nothing is saved, the rows already in the grid are
    ''' kept, flagged as changed and stripped of their IDs.
    ''' </summary>
    Private Sub LoadBasicDetails()
        On Error GoTo Err1
        Dim strSql As String
        Dim dtTemp As New DataTable

        ' Both checks run before the guards below, so they happen even when the selection is
        ' incomplete.
        CheckDatabaseConnection()

        CheckBasicDetilsTable()

        ' An empty selector ends the routine here, before the Errorhandler label, so the grid is
        ' untouched and blnFormChange keeps its current value.
        If lblFY.Text = "" Then Exit Sub
        If cboQuarter.Text = "" Then Exit Sub
        If cboReturnType.Text = "" Then Exit Sub


        ' The order of these columns gives the grid indexes that the handlers below rely on: 0 ID,
        ' 2 SNO, 3 UIN, 4 AssesseeName, 5 PAN, 6 PANStatus, 7 PANSubStatus, 9 ResidentialStatus,
        ' 11 to 16 address and PIN, 18 State, 19 Country, 20 to 23 contact fields and 24
        ' TaxAssessedFlag. Text values have their quotes doubled, and AssesseeNo goes through Val,
        ' so non-numeric text becomes 0.
        strSql = "Select ID,RecordType,SNO,UIN,AssesseeName,PAN,PANStatus,PANSubStatus,Aadhar,ResidentialStatus,PY,Flat,Road,Premises,Area,Town,PIN,PostOffice,State,Country,Email,STDCode,Phone,MobileNo,TaxAssessedFlag,LatestAsstYr, EstimatedInc, EstimatedTotalIncPrvYr, TotalNoOfForm15g, AggregateAmtForm15g,DeclarationDate,AmtOfIncPaid,DateIncPaid from TDS_Form15GSupBasicDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtTemp = GetTable(strSql)

        ' A Revised return with saved rows takes the same path as an Original one, and an Original
        ' return with no rows binds an empty table. Only a Revised return with no saved rows
        ' reaches the final Else.
        If dtTemp.Rows.Count > 0 And cboReturnType.Text = "Revised" Then
            ' Setting RowCount to 0 first drops any rows left from an earlier load before the grid
            ' is resized and rebound.
            sprBasicDetails_Sheet1.RowCount = 0
            sprBasicDetails_Sheet1.RowCount = 50
            Dim intHeight As Integer

            sprBasicDetails_Sheet1.DataSource = dtTemp

            ' One row is added after binding, which leaves a blank row below the data for new
            ' entry.
            sprBasicDetails_Sheet1.RowCount += 1

            ' NonEmptyRowCount covers only rows that hold data, so the blank row is skipped. Each
            ' loaded row gets an empty Tag, meaning it is not edited, and its height is fitted to
            ' its content.
            For intRow As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                sprBasicDetails_Sheet1.Cells(intRow, 0).Tag = ""
                intHeight = sprBasicDetails_Sheet1.Rows(intRow).GetPreferredHeight
                sprBasicDetails_Sheet1.Rows(intRow).Height = intHeight
            Next
            ' PopulateUIN runs after binding, so it works on the rows just loaded.
            PopulateUIN()
        Else
            If cboReturnType.Text = "Original" Then
                sprBasicDetails_Sheet1.RowCount = 0
                sprBasicDetails_Sheet1.RowCount = 50
                Dim intHeight As Integer

                sprBasicDetails_Sheet1.DataSource = dtTemp

                sprBasicDetails_Sheet1.RowCount += 1

                For intRow As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    sprBasicDetails_Sheet1.Cells(intRow, 0).Tag = ""
                    intHeight = sprBasicDetails_Sheet1.Rows(intRow).GetPreferredHeight
                    sprBasicDetails_Sheet1.Rows(intRow).Height = intHeight
                Next
                PopulateUIN()
            Else
                ' The grid is not rebound here, so rows from the previous load stay. Each
                ' non-empty row is tagged "1" and has its column 0 ID text cleared, so it reads as
                ' a changed entry with no stored ID.
                lblStatus.Text = "Data Copied from Original Return"
                For intRow As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    sprBasicDetails_Sheet1.Cells(intRow, 0).Tag = "1"
                    sprBasicDetails_Sheet1.Cells(intRow, 0).Text = ""
                Next
            End If
        End If

        ' On an error, control jumps to Err1 and this Dispose is skipped.
        dtTemp.Dispose()
' Normal completion falls through to this label, and Err1 resumes here. So blnFormChange is
' cleared both after a load and after a reported error, and cells filled by code do not count as
' user changes.
Errorhandler:
        blnFormChange = False
        Exit Sub
Err1:
        MsgBox("Error at frmForm15GSupplement : LoadBasicDetails " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' Fills the income-details grid for the current selection and puts each row's assessee name in
    ''' column 2. The branches mirror LoadBasicDetails; only the source of the name differs between
    ''' Revised and Original.
    ''' </summary>
    Private Sub LoadIncomeDetails()
        On Error GoTo Err1
        Dim strSql As String
        Dim dtTemp As New DataTable
        Dim dtTemp1 As DataTable

        CheckIncomeDetailsTable()


        If lblFY.Text = "" Then Exit Sub
        If cboQuarter.Text = "" Then Exit Sub
        If cboReturnType.Text = "" Then Exit Sub


        dtTemp = New DataTable
        ' The literal '' selects an empty column at index 2, which the name lookup later fills.
        ' The resulting columns are 0 ID, 1 UIN, 2 name, 3 IdenficationNum, 4 Section, 5
        ' NatureofIncome and 6 Amount, with rows in SrNo order.
        strSql = "Select ID,UIN,'',IdenficationNum,Section,NatureofIncome,Amount from TDS_Form15GSupIncomeDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & "  And FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' order by SrNo"
        dtTemp = GetTable(strSql)

        ' The saved basic-detail rows for the same keys are fetched for the Original branch's name
        ' lookup; the Revised branch does not read them.
        strSql = "Select RecordType,SNO,UIN,AssesseeName,PAN,PANStatus,PY,ResidentialStatus,Flat,Road,Premises,Area,Town,State,PIN,Email,STDCode,Phone,MobileNo,TaxAssessedFlag,LatestAsstYr, EstimatedInc, EstimatedTotalIncPrvYr, TotalNoOfForm15g, AggregateAmtForm15g,DeclarationDate,AmtOfIncPaid,DateIncPaid,ID from TDS_Form15GSupBasicDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        dtTemp1 = GetTable(strSql)

        ' For Revised, names come from the basic grid as it currently stands, so LoadBasicDetails
        ' must already have run, as LoadDetails ensures.
        If dtTemp.Rows.Count > 0 And cboReturnType.Text = "Revised" Then
            sprIncomeDetails_Sheet1.RowCount = 0
            sprIncomeDetails_Sheet1.RowCount = 50
            Dim intHeight As Integer
            Dim intRow1 As Integer

            sprIncomeDetails_Sheet1.DataSource = dtTemp

            sprIncomeDetails_Sheet1.RowCount += 1

            For intRow As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                sprIncomeDetails_Sheet1.Cells(intRow, 0).Tag = ""
                intHeight = sprIncomeDetails_Sheet1.Rows(intRow).GetPreferredHeight
                sprIncomeDetails_Sheet1.Rows(intRow).Height = intHeight

                ' Scans the basic grid in order: the first row whose trimmed UIN in column 3
                ' equals this row's UIN supplies the name from column 4. With no match, column 2
                ' keeps its bound empty value.
                Dim strUIN As String = sprIncomeDetails_Sheet1.Cells(intRow, 1).Text.Trim
                For intRow1 = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    If sprBasicDetails_Sheet1.Cells(intRow1, 3).Text.Trim = strUIN Then
                        sprIncomeDetails_Sheet1.Cells(intRow, 2).Text = sprBasicDetails_Sheet1.Cells(intRow1, 4).Text
                        Exit For
                    End If
                Next
            Next
        Else
            If cboReturnType.Text = "Original" Then

                sprIncomeDetails_Sheet1.RowCount = 0
                sprIncomeDetails_Sheet1.RowCount = 50
                Dim intHeight As Integer
                Dim intRow1 As Integer
                Dim drFind As DataRow

                sprIncomeDetails_Sheet1.DataSource = dtTemp

                sprIncomeDetails_Sheet1.RowCount += 1

                For intRow As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                    sprIncomeDetails_Sheet1.Cells(intRow, 0).Tag = ""
                    intHeight = sprIncomeDetails_Sheet1.Rows(intRow).GetPreferredHeight
                    sprIncomeDetails_Sheet1.Rows(intRow).Height = intHeight

                    Dim strUIN As String = sprIncomeDetails_Sheet1.Cells(intRow, 1).Text.Trim
                    ' If no saved basic row has this UIN, column 2 stays empty for that row.
                    If dtTemp1.Select("UIN='" & Trim(strUIN) & "'").Length > 0 Then
                        ' When several saved basic rows share a UIN, the first row returned by
                        ' Select supplies the name.
                        drFind = dtTemp1.Select("UIN='" & Trim(strUIN) & "'")(0)
                        sprIncomeDetails_Sheet1.Cells(intRow, 2).Text = drFind("AssesseeName").ToString
                    End If

                Next
            Else
                ' As in LoadBasicDetails, a Revised return with no saved income rows keeps the
                ' rows already in the grid, tags them "1" and clears their column 0 IDs.
                lblStatus.Text = "Data Copied from Original Return"
                For intRow As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                    sprIncomeDetails_Sheet1.Cells(intRow, 0).Tag = "1"
                    sprIncomeDetails_Sheet1.Cells(intRow, 0).Text = ""
                Next
            End If
        End If

        dtTemp.Dispose()
Errorhandler:
        blnFormChange = False
        Exit Sub
Err1:
        MsgBox("Error at frmForm15GSupplement : LoadIncomeDetails " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' Reads the acknowledgement number only for Revised returns, then loads the basic details
    ''' before the income details, because the Revised income load reads names from the basic grid.
    ''' Each loader traps its own errors, so a failure in one does not stop the next from running.
    ''' </summary>
    Private Sub LoadDetails()
        On Error GoTo Err1
        If cboReturnType.Text = "Revised" Then LoadAckNo()
        LoadBasicDetails()
        LoadIncomeDetails()
Errorhandler:
        blnFormChange = False
        Exit Sub
Err1:
        MsgBox("Error at frmForm15GSupplement : LoadDetails " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' Puts the acknowledgement number stored in TDS_Form15GSupMain for the current selection into
    ''' txtAckNo. It uses the SQL Server or MySQL reader according to blnIsMySql, and unlike the
    ''' loaders it leaves blnFormChange alone.
    ''' </summary>
    Private Sub LoadAckNo()
        On Error GoTo Err1

        Dim strSql As String = "Select AckNo From TDS_Form15GSupMain Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"

        CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim drFill As SqlClient.SqlDataReader
            drFill = GetReader(strSql)

            ' Only the first returned row is read; any further matches are ignored.
            If drFill.Read = True Then
                txtAckNo.Text = drFill("AckNo").ToString
            Else
                txtAckNo.Text = ""
            End If

            drFill.Close()
        Else
            Dim drFill As MySqlDataReader
            drFill = GetReaderMysql(strSql)
            If drFill.Read = True Then
                txtAckNo.Text = drFill("AckNo").ToString
            Else
                txtAckNo.Text = ""
            End If
            drFill.Close()
        End If

        ' This covers both a missing row and a stored empty AckNo: in either case GetPreviousPRN
        ' supplies the value for the 15G form, FY and quarter.
        If txtAckNo.Text = "" Then
            txtAckNo.Text = GetPreviousPRN("15G", lblFY.Text, cboQuarter.Text, False)
        End If

Errorhandler:
        Exit Sub
Err1:
        MsgBox("Error at FrmForm15GSupplement : Check15GMainTable " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' When navigation moves forward off the edge of the grid, a row is added, so the grid grows as
    ''' the user keeps moving on. Backward moves change nothing.
    ''' </summary>
    Private Sub sprBasicDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprBasicDetails.Advance
        If e.AdvanceNext Then
            sprBasicDetails_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Each committed cell change marks the form as changed, tags the row "1" and refits its
    ''' height. Editing SNO in column 2 rebuilds the UIN in column 3 from "G", the serial padded to
    ''' nine digits, the first four and last two characters of lblFY, and then txtTAN.
    ''' </summary>
    Private Sub sprBasicDetails_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprBasicDetails.Change
        On Error GoTo Err1
        blnFormChange = True
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        Dim intHeight As Integer = sprBasicDetails_Sheet1.Rows(e.Row).GetPreferredHeight
        sprBasicDetails_Sheet1.Rows(e.Row).Height = intHeight

        If e.Column = 2 Then
            If IsNumeric(sprBasicDetails_Sheet1.Cells(e.Row, 2).Text) = True Then
                ' For SNO 12 the padded part is "000000012". Format rounds a fractional value, so
                ' 12.6 gives "000000013".
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = "G" + Format(Val(sprBasicDetails_Sheet1.Cells(e.Row, 2).Value), "000000000") + Strings.Left(lblFY.Text, 4) + Strings.Right(lblFY.Text, 2) + txtTAN.Text
            Else
                ' Non-numeric or empty SNO text clears the UIN instead of building one.
                sprBasicDetails_Sheet1.Cells(e.Row, 3).Text = ""
            End If
        End If
Errorhandler:
        Exit Sub
Err1:
        MsgBox("Error at FrmForm15GSupplement : sprBasicDetails_Change " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' Only the active row, where the paste starts, is tagged here.
    ''' </summary>
    Private Sub sprBasicDetails_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprBasicDetails.ClipboardPasting
        blnFormChange = True
        sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' After a combo closes, fills the cells that depend on the choice and moves focus on. A row or
    ''' column of -1 means no cell was involved, and the routine returns before tagging anything.
    ''' </summary>
    Private Sub sprBasicDetails_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.ComboCloseUp
        On Error GoTo Err1
        Dim drAssesse, drDeductee, drPrevQuarter As DataRow
        If e.Column = -1 Or e.Row = -1 Then

            Exit Sub
        End If

        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        blnFormChange = True

        ' When a name is picked, the PAN comes from the first dtPAn row with that DName, and
        ' column 5 is cleared if there is none. cboPANList then selects the source of the other
        ' fields: index 1 uses the assessee list, index 0 the deductee list and index 2 the
        ' previous quarter's statement.
        If e.Column = 4 Then
            ' If cboPANList is empty, none of the lookups run, but focus still moves to column 6
            ' below.
            If cboPANList.Text <> "" Then
                If dtPAn.Rows.Count > 0 Then
                    If dtPAn.Select("DName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        sprBasicDetails_Sheet1.Cells(e.Row, 5).Text = dtPAn.Select("DName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0).Item("PAN")
                    Else
                        sprBasicDetails_Sheet1.Cells(e.Row, 5).Text = ""
                    End If
                End If

                ' Only this assessee branch writes Address4 into column 14 and builds the town in
                ' column 15: if City equals District, City is used alone, otherwise City "X" and
                ' District "Y" give "X,Y".
                If cboPANList.SelectedIndex = 1 Then
                    If dtAssesseeInfo.Select("Assessee_Name='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        drAssesse = dtAssesseeInfo.Select("Assessee_Name='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                        sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drAssesse("Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drAssesse("Residential_Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drAssesse("Address1").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drAssesse("Address2").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drAssesse("Address3").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = drAssesse("Address4").ToString
                        If drAssesse("City").ToString = drAssesse("District").ToString Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drAssesse("City").ToString
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drAssesse("City").ToString + "," + drAssesse("District").ToString
                        End If
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drAssesse("PIN").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = drAssesse("State").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = "India-91"
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = drAssesse("eMail").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = drAssesse("STDCode").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 22).Text = drAssesse("Phone").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 23).Text = drAssesse("MobileNo").ToString

                    End If
                End If
                ' The deductee branch writes only status, residential status, the first three
                ' address lines, PIN and country. The other cells in the row keep whatever they
                ' held before.
                If cboPANList.SelectedIndex = 0 Then
                    If dtDeducteeInfo.Select("DeducteeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                        drDeductee = dtDeducteeInfo.Select("DeducteeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                        sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drDeductee("Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drDeductee("ResStatus").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drDeductee("Address1").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drDeductee("Address2").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drDeductee("Address3").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drDeductee("Pin").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = "India-91"
                    End If
                End If
                If cboPANList.SelectedIndex = 2 Then
                        ' Matching on name returns the first row of the previous quarter's table
                        ' with that AssesseeName, and its fields map one to one onto the grid
                        ' columns.
                        If dtPrevQuarter.Select("AssesseeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'").Length > 0 Then
                            drPrevQuarter = dtPrevQuarter.Select("AssesseeName='" & Replace(sprBasicDetails_Sheet1.Cells(e.Row, 4).Text, "'", "''") & "'")(0)
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drPrevQuarter("PANStatus").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drPrevQuarter("ResidentialStatus").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drPrevQuarter("Flat").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drPrevQuarter("Road").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drPrevQuarter("Premises").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = drPrevQuarter("Area").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drPrevQuarter("Town").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = drPrevQuarter("State").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 19).Text = "India-91"
                            sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drPrevQuarter("PIN").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = drPrevQuarter("Email").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = drPrevQuarter("STDCode").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 22).Text = drPrevQuarter("Phone").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 23).Text = drPrevQuarter("MobileNo").ToString
                        End If
                End If
            End If
            ' Focus moves to the PAN status column whether or not any lookup matched.
            sprBasicDetails_Sheet1.SetActiveCell(e.Row, 6)
        End If
        ' This is the reverse of the name path: choosing a PAN sets the name from dtPAn's DName,
        ' or clears the name if no row matches. It then fills the same fields by PAN, except that
        ' none of these three branches writes Country in column 19.
        If e.Column = 5 Then
            If cboPANList.Text <> "" Then
                If dtPAn.Rows.Count > 0 Then
                    If dtPAn.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        sprBasicDetails_Sheet1.Cells(e.Row, 4).Text = dtPAn.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0).Item("DName")
                    Else
                        sprBasicDetails_Sheet1.Cells(e.Row, 4).Text = ""
                    End If
                End If
                If cboPANList.SelectedIndex = 1 Then
                    If dtAssesseeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        drAssesse = dtAssesseeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)
                        sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drAssesse("Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drAssesse("Residential_Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drAssesse("Address1").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drAssesse("Address2").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drAssesse("Address3").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = drAssesse("Address4").ToString
                        If drAssesse("City").ToString = drAssesse("District").ToString Then
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drAssesse("City").ToString
                        Else
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drAssesse("City").ToString + "," + drAssesse("District").ToString
                        End If
                        sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = drAssesse("State").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drAssesse("PIN").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = drAssesse("eMail").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = drAssesse("STDCode").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 22).Text = drAssesse("Phone").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 23).Text = drAssesse("MobileNo").ToString
                    End If
                End If
                If cboPANList.SelectedIndex = 0 Then
                    If dtDeducteeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                        drDeductee = dtDeducteeInfo.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)
                        sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drDeductee("Status").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drDeductee("ResStatus").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drDeductee("Address1").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drDeductee("Address2").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drDeductee("Address3").ToString
                        sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drDeductee("Pin").ToString
                    End If
                End If
                If cboPANList.SelectedIndex = 2 Then
                        If dtPrevQuarter.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'").Length > 0 Then
                            drPrevQuarter = dtPrevQuarter.Select("PAN='" & sprBasicDetails_Sheet1.Cells(e.Row, 5).Text & "'")(0)
                            sprBasicDetails_Sheet1.Cells(e.Row, 6).Text = drPrevQuarter("PANStatus").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 9).Text = drPrevQuarter("ResidentialStatus").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 11).Text = drPrevQuarter("Flat").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 12).Text = drPrevQuarter("Road").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 13).Text = drPrevQuarter("Premises").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 14).Text = drPrevQuarter("Area").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 15).Text = drPrevQuarter("Town").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 18).Text = drPrevQuarter("State").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 16).Text = drPrevQuarter("PIN").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 20).Text = drPrevQuarter("Email").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 21).Text = drPrevQuarter("STDCode").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 22).Text = drPrevQuarter("Phone").ToString
                            sprBasicDetails_Sheet1.Cells(e.Row, 23).Text = drPrevQuarter("MobileNo").ToString
                        End If
                End If
            End If

            sprBasicDetails_Sheet1.SetActiveCell(e.Row, 6)
        End If

        ' The chosen PAN status and its row are passed to SubStatusList before focus moves on.
        If e.Column = 6 Then
            SubStatusList(sprBasicDetails_Sheet1.Cells(e.Row, 6).Text, e.Row)
        End If
        ' For these combo columns, focus moves one column right of the active cell; for example,
        ' after a status is chosen in column 6 it moves to column 7. Columns 4 and 5 are not
        ' listed, so after those choices focus stays on column 6 as set above.
        Select Case e.Column
            Case 6, 7, 9
                sprBasicDetails_Sheet1.SetActiveCell(e.Row, sprBasicDetails_Sheet1.ActiveColumnIndex + 1)
            Case 19, 23, 24
                sprBasicDetails_Sheet1.SetActiveCell(e.Row, sprBasicDetails_Sheet1.ActiveColumnIndex + 1)
        End Select
Errorhandler:
        Exit Sub
Err1:
        MsgBox("Error at frmForm15GSupplement : sprBasicDetails_ComboCloseUp " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' Tags the row "1" on every selection change in a combo but does not set blnFormChange. Any
    ''' error raised here is ignored.
    ''' </summary>
    Private Sub sprBasicDetails_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.ComboSelChange
        On Error Resume Next
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Typing in a cell marks the form and the row as changed before the edit is committed; the
    ''' Change handler covers the commit itself.
    ''' </summary>
    Private Sub sprBasicDetails_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprBasicDetails.EditChange
        blnFormChange = True
        sprBasicDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Same growth rule as the basic grid: moving forward off the edge of the grid adds a row.
    ''' </summary>
    Private Sub sprIncomeDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprIncomeDetails.Advance
        If e.AdvanceNext Then
            sprIncomeDetails_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' A change in the income grid marks the form and the row as changed and refits the row height.
    ''' A change to the UIN in column 1 copies the name from the first basic-grid row whose column 3
    ''' matches; with no match, the name cell keeps its previous value.
    ''' </summary>
    Private Sub sprIncomeDetails_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprIncomeDetails.Change
        On Error GoTo Err1
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(e.Row, 0).Tag = "1"
        Dim intHeight As Integer = sprIncomeDetails_Sheet1.Rows(e.Row).GetPreferredHeight
        sprIncomeDetails_Sheet1.Rows(e.Row).Height = intHeight
        If e.Column = 1 Then

            Dim strUIN As String = sprIncomeDetails_Sheet1.Cells(e.Row, 1).Text.Trim
            Dim intRow As Integer
            For intRow = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                If sprBasicDetails_Sheet1.Cells(intRow, 3).Text.Trim = strUIN Then
                    sprIncomeDetails_Sheet1.Cells(e.Row, 2).Text = sprBasicDetails_Sheet1.Cells(intRow, 4).Text
                    Exit For
                End If
            Next

        End If
Errorhandler:
        Exit Sub
Err1:
        MsgBox("Error at FrmForm15GSupplement : sprIncomeDetails_Change " & vbCrLf & Err.Description, vbInformation)
        Resume Errorhandler
    End Sub

    ''' <summary>
    ''' As in the basic grid, only the active row, where the paste starts, is tagged "1".
    ''' </summary>
    Private Sub sprIncomeDetails_ClipboardPasting(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprIncomeDetails.ClipboardPasting
        blnFormChange = True
        sprIncomeDetails_Sheet1.Cells(sprIncomeDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"
    End Sub

End Class
