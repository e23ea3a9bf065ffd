' Saves, loads and deletes assessee records for the form: the main details, the responsible-person
' and authority fields, the bank grid rows and the DSC details each go to their own table.
' btnSave_Click sets the order. SaveAssesseeInfo runs first and, for a new record, reads back the
' database number into lnNewAssesseeNo, which SaveBankInfo and SaveDSC then put on their rows. If
' that number cannot be found, the chain stops. Add and Modify unlock the fields and set blnAddNew
' or blnModify, while Cancel or a finished save clears both and locks the fields again. Deletion
' reads table names from the database catalogue and removes rows table by table.
Option Explicit On
Imports AldeTix.DataGateway
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ComponentModel

Partial Public Class frmAssesseeIndex
    Inherits Form

    ''' <summary>
    ''' Set by SaveAssesseeInfo when a new record's number cannot be read back. btnSave_Click then
    ''' stops before saving bank and DSC rows that would need that number.
    ''' </summary>
    Private blnAssesseeSaveFailed As Boolean

    ''' <summary>
    ''' Writes one TDS_AssesseeInfo row and then one TDS_TDSAuthority row, each loaded with GetTable
    ''' and written back with UpdateDataSet using the same select text. For an existing record the
    ''' assessee number comes from subitem 2 of the selected list row, so an item must be selected;
    ''' btnSave_Click checks this before calling.
    ''' </summary>
    Private Sub SaveAssesseeInfo()
        Dim strSql As String
        Dim lvw As ListViewItem
        ' Reset on every call so a failure from an earlier save does not block this one.
        blnAssesseeSaveFailed = False
        If blnAddNew = True Then
            ' Selecting AssesseeNo -1 gives a table with the column layout that NewRow needs; the
            ' new row is added further down.
            strSql = "Select * From TDS_AssesseeInfo Where AssesseeNo =-1"
        Else
            lvw = lstList.SelectedItems.Item(0)
            strSql = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
        End If
        Dim dt As DataTable = GetTable(strSql)
        Dim dr As DataRow
        ' For an existing record, Rows(0) requires the select to have found the row.
        If blnAddNew = True Then dr = dt.NewRow Else dr = dt.Rows(0)


        dr("PAN") = txtPAN.Text
        dr("TAN") = txtTAN.Text
        dr("Date_of_Birth") = mskDOB.Text
        dr("TAD") = mskTAD.Text
        dr("Status") = cboStatus.Text
        dr("Residential_Status") = cboResStatus.Text
        dr("Name_Prefix") = txtPrefix.Text.Trim
        dr("FirstName") = txtFName.Text.Trim
        dr("MiddleName") = txtMName.Text.Trim
        dr("LastName") = txtLName.Text.Trim

        ' The full name is first, optional middle, then last, joined by single spaces. For
        ' example, first "A", middle "", last "B" gives "A B", and empty first and middle with
        ' last "Traders" gives "Traders".
        Dim StrName As String
        StrName = txtFName.Text
        If txtMName.Text.Trim <> "" Then StrName = StrName & " " & txtMName.Text.Trim
        If StrName = "" Then StrName = txtLName.Text Else StrName = StrName & " " & txtLName.Text.Trim

        ' StrName is reused after the save to look up the new number, so the stored name and the
        ' lookup value must match.
        dr("Assessee_Name") = StrName

        dr("Father_Name") = txtFatherName.Text.Trim
        dr("Office_Name") = txtOfficeName.Text.Trim
        dr("GSTIN") = txtGSTIN.Text.Trim

        dr("BranchName") = txtBranchName.Text.Trim
        dr("Category") = cboCategoryMain.Text.Trim
        dr("Address1") = txtFlat.Text.Trim
        dr("Address2") = txtPremises.Text.Trim
        dr("Address3") = txtRoad.Text.Trim
        dr("Address4") = txtArea.Text.Trim

        dr("City") = txtCity.Text.Trim
        dr("District") = txtDistrict.Text.Trim
        dr("PIN") = mskPIN.Text.Trim
        dr("State") = cboState.Text.Trim
        dr("STDCode") = txtSTD1.Text.Trim
        dr("Phone") = txtPhone1.Text.Trim
        dr("AltSTD") = txtSTD2.Text.Trim
        dr("AltPhone") = txtPhone2.Text.Trim
        dr("MobileNo") = txtMobile1.Text.Trim
        dr("MobileNo2") = txtMobile2.Text.Trim
        dr("eMail") = txtEmail1.Text.Trim
        dr("Email2") = txtEmail2.Text.Trim
        dr("Sex") = cboGender.Text.Trim
        dr("Ward") = cboWard.Text.Trim
        dr("Fax") = txtFAXNo.Text.Trim

        dr("Assessee_Group") = cboGroupMain.Text.Trim
        dr("SubGroup") = cboSubGroupMain.Text.Trim
        dr("AsdhaarNo") = txtAadhaarNo.Text.Trim
        dr("File_No") = txtFileNo.Text.Trim
        dr("Remarks") = txtRemark.Text.Trim
        dr("TANRegNo") = txtTANRegNo.Text.Trim

        dr("ITEfilingPassword") = txtITEfilingPassword.Text.Trim
        dr("NSDLLogin") = txtNSDLID.Text.Trim
        dr("NSDLPassword") = txtNSDLPassword.Text.Trim
        dr("TRACESLogin") = txtTRACESID.Text.Trim
        dr("TRACESPassword") = txtTRACESPassword.Text.Trim
        dr("TDSLogin") = txtTDSLoginID.Text.Trim
        dr("TDSPassword") = txtTDSPassword.Text.Trim
        dr("DeductorType") = cboDeductorType.Text.Trim
        ' These columns are written only when the table has them, so the save works on databases
        ' with or without them. TToken and TVTo take the token and its expiry text left by the
        ' auto-fill.
        If dt.Columns.Contains("TaxPayerID") = True Then dr("TaxPayerID") = txtTaxPayerID.Text
        If dt.Columns.Contains("TaxPayerPassword") = True Then dr("TaxPayerPassword") = txtTaxPayerPassword.Text
        If dt.Columns.Contains("DeductorEfilingOtherFormPassword") = True Then dr("DeductorEfilingOtherFormPassword") = txtDeductorEfilingOtherFormPassword.Text
        If dt.Columns.Contains("TToken") = True Then dr("TToken") = txtToken.Text
        If dt.Columns.Contains("TVTo") = True Then dr("TVTo") = txtTokenExp.Text
        ' Only a new row needs adding. An existing row was edited in place, and UpdateDataSet
        ' writes the change.
        If blnAddNew = True Then dt.Rows.Add(dr)
        UpdateDataSet(strSql, dt)
        If blnAddNew = True Then
            Dim strQry As String
            ' The new number is the highest AssesseeNo whose name, PAN, TAN and date of birth
            ' equal the values just saved; Max picks the latest if older records share all four.
            ' Single quotes are doubled so a value with an apostrophe stays a valid literal.
            strQry = "Select Max(AssesseeNo) from TDS_AssesseeInfo Where Assessee_Name ='" & StrName.Replace("'", "''") & "' And PAN ='" & txtPAN.Text.Replace("'", "''") & "' And TAN ='" & txtTAN.Text.Replace("'", "''") & "' And Date_of_Birth ='" & mskDOB.Text.Replace("'", "''") & "'"
            ' Val turns a blank or non-numeric result into 0, which is treated below as a failed
            ' save.
            lnNewAssesseeNo = CLng(Val(Getsqlvalue(strQry, Nothing).ToString))
            ' Leaving here means no authority, bank or DSC row is written with number 0.
            ' btnSave_Click sees the flag and skips the rest.
            If lnNewAssesseeNo = 0 Then
                blnAssesseeSaveFailed = True
                Exit Sub
            End If
        End If

        Dim dt1 As DataTable
        If blnAddNew = True Then
            strSql = "Select * From TDS_TDSAuthority Where AssesseeNo =-1"
        Else
            lvw = lstList.SelectedItems.Item(0)
            strSql = "Select * From TDS_TDSAuthority Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
        End If
        dt1 = GetTable(strSql)
        Dim dr1 As DataRow
        If blnAddNew = True Then
            dr1 = dt1.NewRow
            dr1("AssesseeNo") = lnNewAssesseeNo
        Else
            ' An existing assessee may have no authority row yet. In that case one is created with
            ' lnAssesseeNo and added further down.
            If dt1.Rows.Count = 0 Then
                dr1 = dt1.NewRow
                dr1("AssesseeNo") = lnAssesseeNo
            Else
                dr1 = dt1.Rows(0)
                dr1("AssesseeNo") = dt1.Rows(0)("AssesseeNo")
            End If
        End If
        dr1("PRName") = txtPRNAme.Text.Trim
        dr1("PRFatherName") = txtPRFatherName.Text.Trim
        dr1("PRDOB") = mskPRDOB.Text.Trim
        dr1("PRPAN") = txtPRPAN.Text.Trim
        dr1("PRDesignation") = txtPRDesignation.Text.Trim
        dr1("PRMobileNo") = txtPRMobileNo.Text.Trim
        dr1("PRFlat") = txtPRFlat.Text.Trim
        dr1("PRPremises") = txtPRPremises.Text.Trim
        dr1("PRRoad") = txtPRRoad.Text.Trim
        dr1("PRArea") = txtPRArea.Text.Trim
        dr1("PRCity") = txtPRCity.Text.Trim
        dr1("PRPin") = txtPRPIN.Text.Trim
        dr1("PRState") = cboPRState.Text.Trim
        dr1("PRSTD") = txtPRStd.Text.Trim
        dr1("PRPhone") = txtPRPhone.Text.Trim
        dr1("PRALTSTD") = txtPRAltStd.Text.Trim
        dr1("PRAltPhone") = txtPRAltPhone.Text.Trim
        dr1("PREmailID") = txtPREmail1.Text.Trim
        dr1("PRAltEmail") = txtPREmail2.Text.Trim


        ' The PAO, DDO, ministry and CIT fields are stored on the same authority row as the
        ' responsible person.
        dr1("PAOCode") = txtPAOCode.Text.Trim
        dr1("DDOCode") = txtDDOCode.Text.Trim
        dr1("PAORegistrationNumber") = txtPAORegNo.Text.Trim
        dr1("DDORegistrationNumber") = txtDDORegNo.Text.Trim
        dr1("AccountOfficerIDNo") = txtAIN.Text.Trim
        dr1("MinistryType") = cboMinistryType.Text.Trim
        dr1("MinistryCode") = cboMinistryName.Text.Trim
        dr1("MinistryOtherName") = txtOtherName.Text.Trim
        dr1("StateName") = cboStateName.Text.Trim
        dr1("CITAddress") = txtCITAddress.Text.Trim
        dr1("CitCity") = txtCITCity.Text.Trim
        dr1("CITPin") = txtCITPincode.Text.Trim

        ' A new record always adds its row. An existing one adds it only when none was found;
        ' otherwise the edited Rows(0) is written back.
        If blnAddNew = True Then dt1.Rows.Add(dr1) Else If dt1.Rows.Count = 0 Then dt1.Rows.Add(dr1)
        UpdateDataSet(strSql, dt1)

        dt.Dispose()
        dt1.Dispose()
    End Sub
    ''' <summary>
    ''' Replaces the assessee's bank rows. For an existing assessee all its TDS_Bank rows are
    ''' deleted first, then one row is inserted per filled grid row, so edited and removed grid rows
    ''' both show up in the table. In edit mode with no selection it returns before deleting
    ''' anything.
    ''' </summary>
    Private Sub SaveBankInfo()
        Dim strSql As String
        If blnAddNew = False Then
            If lstList.SelectedItems.Count = 0 Then Exit Sub
        End If

        Dim lvw As ListViewItem
        If blnAddNew = True Then
            strSql = "Select * From TDS_Bank Where AssesseeNo =-1"
        Else
            lvw = lstList.SelectedItems.Item(0)
            strSql = "Delete From TDS_Bank Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
            RunSql(strSql)
            ' After the delete, this select returns an empty table that still has the column
            ' layout for new rows.
            strSql = "Select * From TDS_Bank Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
        End If
        Dim dt As DataTable = GetTable(strSql)
        ' With an empty grid nothing is inserted, so for an existing assessee, saving clears its
        ' bank rows.
        If sprBank_Sheet1.NonEmptyRowCount > 0 Then
            Dim dr As DataRow
            For iRow As Short = 0 To sprBank_Sheet1.NonEmptyRowCount - 1
                dr = dt.NewRow
                If blnAddNew = True Then
                    dr("AssesseeNo") = lnNewAssesseeNo
                Else
                    dr("AssesseeNo") = lnAssesseeNo
                End If
                ' Grid column 0 holds the row ID written by LoadBankInfo and is not saved. Column
                ' 1 is the city, columns 2 to 8 hold the bank fields, and column 9 holds ECS.
                dr("BankName") = sprBank_Sheet1.Cells(iRow, 2).Text
                dr("BranchAddress") = sprBank_Sheet1.Cells(iRow, 3).Text
                dr("BSRCode") = sprBank_Sheet1.Cells(iRow, 4).Text
                dr("MICR_Code") = sprBank_Sheet1.Cells(iRow, 5).Text
                dr("IFSCCode") = sprBank_Sheet1.Cells(iRow, 6).Text
                dr("Account_Number") = sprBank_Sheet1.Cells(iRow, 7).Text
                dr("Account_Type") = sprBank_Sheet1.Cells(iRow, 8).Text
                ' A blank ECS cell stores 0. Otherwise a first character of "Y" stores 1 and
                ' anything else stores 0, so "Yes" gives 1, and "No" or "yes" give 0.
                If sprBank_Sheet1.Cells(iRow, 9).Text = "" Then dr("ECS") = 0 Else dr("ECS") = Val(IIf(sprBank_Sheet1.Cells(iRow, 9).Text.Substring(0, 1) = "Y", 1, 0))

                dr("City") = sprBank_Sheet1.Cells(iRow, 1).Text
                dt.Rows.Add(dr)
            Next
            UpdateDataSet(strSql, dt)
        End If
        dt.Dispose()
    End Sub
    ''' <summary>
    ''' Fills the bank grid from TDS_Bank for the selected assessee, in the same column order that
    ''' SaveBankInfo reads back.
    ''' </summary>
    Private Sub LoadBankInfo()

        If lstList.SelectedItems.Count = 0 Then Exit Sub
        Dim lvw As ListViewItem = lstList.SelectedItems.Item(0)
        Call CheckDatabaseConnection()
        Dim strSql As String
        strSql = "Select * From TDS_Bank Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
        Dim dt As DataTable = GetTable(strSql)

        Application.DoEvents()
        ' Setting RowCount to 0 and then 5 drops the old cells and leaves five blank rows.
        sprBank_Sheet1.RowCount = 0
        sprBank_Sheet1.RowCount = 5

        For iRow As Short = 0 To dt.Rows.Count - 1
            ' The grid grows so a blank row always follows the last filled one. With five rows,
            ' loading record index 4 finds 4 >= 4 and raises the count to 6; four records leave
            ' row 4 blank with no growth.
            If iRow >= sprBank_Sheet1.RowCount - 1 Then sprBank_Sheet1.RowCount = sprBank_Sheet1.RowCount + 1
            sprBank_Sheet1.Cells(iRow, 0).Text = dt.Rows(iRow)("ID").ToString
            sprBank_Sheet1.Cells(iRow, 1).Text = dt.Rows(iRow)("City").ToString
            sprBank_Sheet1.Cells(iRow, 2).Text = dt.Rows(iRow)("BankName").ToString
            sprBank_Sheet1.Cells(iRow, 3).Text = dt.Rows(iRow)("BranchAddress").ToString
            sprBank_Sheet1.Cells(iRow, 4).Text = dt.Rows(iRow)("BSRCode").ToString
            sprBank_Sheet1.Cells(iRow, 5).Text = dt.Rows(iRow)("MICR_Code").ToString
            sprBank_Sheet1.Cells(iRow, 6).Text = dt.Rows(iRow)("IFSCCode").ToString
            sprBank_Sheet1.Cells(iRow, 7).Text = dt.Rows(iRow)("Account_Number").ToString
            sprBank_Sheet1.Cells(iRow, 8).Text = dt.Rows(iRow)("Account_Type").ToString
            ' An ECS value of 1 shows "Yes" and any other value shows "No", which SaveBankInfo
            ' maps back by the first letter.
            If dt.Rows(iRow)("ECS") = 1 Then sprBank_Sheet1.Cells(iRow, 9).Text = "Yes" Else sprBank_Sheet1.Cells(iRow, 9).Text = "No"

        Next
        dt.Dispose()

    End Sub


    Private Sub lstList_ClickEvent(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' When password security is on, a non-Admin user needs the "Add Assessee" permission to be
    ''' "Yes". The handler then enters add mode, clears and unlocks the fields, and enables
    ''' auto-fill and the timer.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            If GetModulePermission("Add Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Add Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Return
            End If
        End If
        blnAddNew = True
        picAutoFillAssesseeInfo.Enabled = True
        btnAutoFill.Enabled = True
        btnSave.BackgroundImage = btnImage.Image
        Timer1.Enabled = True
        ClearAssesseeInfo()
        LockAssesseeInfo(False)

    End Sub
    ''' <summary>
    ''' After the user confirms, deletes rows with AssesseeNo equal to lnANO. On SQL Server every
    ''' table in sys.tables except the five listed is tried in turn. On MySQL the list is narrowed
    ''' through INFORMATION_SCHEMA to tables in strMySQLDBname that have an AssesseeNo column. The
    ''' list is reloaded afterwards.
    ''' </summary>
    Private Sub DeleteAssessee(lnANO As Long)
        If MsgBox("Do you want to Delete the Selected Assessee and all its related data from Database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then

            If blnIsMySql = False Then
                Dim dt As New DataTable
                Dim sqlComm As New SqlCommand
                Dim da As New SqlDataAdapter
                Dim strQry As String
                CheckDatabaseConnection()
                strQry = "Select Name From sys.tables Where name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
                da = New SqlDataAdapter(strQry, cnTPTDS)
                da.Fill(dt)
                Dim iCounter As Integer
                For iCounter = 0 To dt.Rows.Count - 1
                    ' From here, a delete that fails, such as on a table without an AssesseeNo
                    ' column, does not stop the loop.
                    On Error Resume Next
                    ' Brackets keep table names with spaces or reserved words valid in SQL Server.
                    strQry = "Delete From [" + dt.Rows(iCounter).Item("Name") + "] Where AssesseeNo=" + lnANO.ToString()
                    sqlComm = New SqlCommand(strQry, cnTPTDS)
                    sqlComm.ExecuteNonQuery()
                    sqlComm = Nothing
                Next
                MsgBox("Deleted Successfully")
                LoadAssesseeList()
                da.Dispose()
                dt.Dispose()
                Exit Sub
            Else 'if Database is MySQL
                Dim strQry As String = "SELECT DISTINCT TABLE_NAME as TablesName FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME ='AssesseeNo' AND TABLE_SCHEMA='" + strMySQLDBname + "' and TABLE_NAME not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option') ;"
                Dim dt As DataTable
                dt = GetTable(strQry)
                For iFor As Integer = 0 To dt.Rows.Count - 1
                    strQry = "Delete From " + dt.Rows(iFor).Item("TablesName") + " Where AssesseeNo=" + lnANO.ToString() + ""
                    ' RunSqlResumeNext is used so that each table is still tried in turn.
                    RunSqlResumeNext(strQry)
                Next iFor
                MsgBox("Deleted Successfully")
                Call LoadAssesseeList()
                dt.Dispose()
                Exit Sub
            End If
        End If
exitHere:
        Exit Sub
HandleErr:
        MsgBox("Error at frmAssesseeIndex :DeleteAssessee " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exitHere
    End Sub
    ''' <summary>
    ''' After the user confirms, empties every table the catalogue lists except the five excluded
    ''' ones, on either database. Each table gets a Delete and then a Truncate, and the Truncate
    ''' also resets identity or auto-increment counters.
    ''' </summary>
    Private Sub DeleteAllAssessee()
        If MsgBox("Do you want to Delete All assessee and its related data from the Database?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> vbYes Then
            Exit Sub
        End If
        Dim dt As DataTable
        Dim strQry As String
        If blnIsMySql = False Then
            strQry = "Select Name From sys.tables Where name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
        Else
            ' On MySQL the list covers every table in the named schema, since whole tables are
            ' emptied rather than rows for one assessee.
            strQry = "Select table_name as Name From information_schema.tables Where table_schema = '" & strMySQLDBname & "' AND table_name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"

        End If
        dt = GetTable(strQry)
        For iCounter As Integer = 0 To dt.Rows.Count - 1
            strQry = "Delete From " + dt.Rows(iCounter).Item("Name") + ""
            RunSql(strQry)
            strQry = "Truncate Table " + dt.Rows(iCounter).Item("Name") + ""
            RunSql(strQry)
        Next
        ShowMessage("Deleted Successfully")
        LoadAssesseeList()
        dt.Dispose()
    End Sub
    ''' <summary>
    ''' Applies the same permission check using "Update / Modify Assessee". It disables the list
    ''' while editing because every save step reads the selected list item to find the assessee
    ''' number.
    ''' </summary>
    Private Sub btnModify_Click(sender As Object, e As EventArgs) Handles btnModify.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            If GetModulePermission("Update / Modify Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Update / Modify Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Return
            End If
        End If
        blnModify = True
        btnSave.BackgroundImage = btnImage.Image
        picAutoFillAssesseeInfo.Enabled = True
        btnAutoFill.Enabled = True
        lstList.Enabled = False
        Timer1.Enabled = True
        cboStatus.BackColor = Color.FromArgb(242, 236, 255)
        LockAssesseeInfo(False)

    End Sub

    ''' <summary>
    ''' Leaves add and modify mode, restores the button images and caption, locks the fields, and
    ''' turns auto-fill and the timer off.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        blnAddNew = False
        blnModify = False
        Timer1.Enabled = False
        btnSave.BackgroundImage = btnImage.BackgroundImage
        btnAdd.BackgroundImage = btnImage.BackgroundImage
        btnModify.BackgroundImage = btnImage.BackgroundImage
        btnSave.Text = "Save Assessee Info"
        lstList.Enabled = True
        LockAssesseeInfo(True)
        picAutoFillAssesseeInfo.Enabled = False
        btnAutoFill.Enabled = False
    End Sub


    ''' <summary>
    ''' Saves the assessee, then its bank rows, then its DSC details. This order matters because the
    ''' later steps use the number SaveAssesseeInfo sets for a new record. Outside add mode a
    ''' selected list item is required.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim blnAddingAssessee As Boolean
        If blnAddNew = False Then
            If lstList.SelectedItems.Count = 0 Then Exit Sub
        End If
        If blnModify = True Then
            If lstList.SelectedItems.Count = 0 Then Exit Sub
        End If
        SaveAssesseeInfo()
        If blnAssesseeSaveFailed = True Then Exit Sub
        SaveBankInfo()
        SaveDSC()
        ' A new record reloads the list so it appears there. An existing one only renames the
        ' selected item, using the same name rules as SaveAssesseeInfo, with errors skipped.
        If blnAddNew = True Then
            blnAddingAssessee = True
            LoadAssesseeList()
            btnAdd.BackgroundImage = btnImage.BackgroundImage
        Else
            On Error Resume Next
            Dim newStrOnModify = txtFName.Text
            If txtMName.Text.Trim <> "" Then newStrOnModify = newStrOnModify & " " & txtMName.Text.Trim
            If newStrOnModify = "" Then newStrOnModify = txtLName.Text Else newStrOnModify = newStrOnModify & " " & txtLName.Text.Trim
            lstList.SelectedItems(0).SubItems(0).Text = newStrOnModify
        End If
        ' After a modify, the list is reloaded and the selection is scrolled into view and
        ' focused.
        If blnModify = True Then
            LoadAssesseeList()
            btnModify.BackgroundImage = btnImage.BackgroundImage
            lstList.SelectedItems(0).EnsureVisible()
            lstList.Focus()
        End If
        ' From here, errors go to HandleErr, which logs and reports them and then exits.
        On Error GoTo HandleErr
        Timer1.Enabled = False
        btnSave.Text = "Save Assessee Info"
        blnAddNew = False
        blnModify = False
        LockAssesseeInfo(True)
        lstList.Enabled = True

        ' blnAddingAssessee keeps the add state because blnAddNew has already been cleared above.
        ' Only new assessees on SQL Server, with blnShowNewAssesseeInTPIT set, are copied.
        If blnShowNewAssesseeInTPIT = True And blnAddingAssessee = True And blnIsMySql = False Then AddAssesseeToTaxProIT(CInt(lnNewAssesseeNo))

        picAutoFillAssesseeInfo.Enabled = False
        btnAutoFill.Enabled = False
exitHere:
        Exit Sub
HandleErr:
        Dim strErrMsg As String = "Error at frmAssesseeIndex : btnSave_Click"
        Call ClsError.LogError(strErrMsg)
        ClsError.ReportErrors()
        Resume exitHere
    End Sub

    ''' <summary>
    ''' Writes one TDS_DSC row, following the same pattern as the authority row: new records add a
    ''' row, and existing records edit their row or add one if none exists.
    ''' </summary>
    Private Sub SaveDSC()
        Dim strSql As String
        Dim lvw As ListViewItem
        If blnAddNew = True Then
            strSql = "Select * From TDS_DSC Where AssesseeNo =-1"
        Else
            lvw = lstList.SelectedItems.Item(0)
            strSql = "Select * From TDS_DSC Where AssesseeNo =" & lvw.SubItems(2).Text.ToString
        End If
        Dim dt As DataTable = GetTable(strSql)
        Dim dr As DataRow
        If blnAddNew = True Then
            dr = dt.NewRow
            dr("AssesseeNo") = lnNewAssesseeNo
        Else
            If dt.Rows.Count = 0 Then
                dr = dt.NewRow
                dr("AssesseeNo") = lnAssesseeNo
            Else
                dr = dt.Rows(0)
                dr("AssesseeNo") = dt.Rows(0)("AssesseeNo")
            End If
        End If
        dr("UserIDForDSC") = txtUserID.Text
        dr("ClassOfDSC") = cboClassOfDSC.Text
        dr("NameOfDSCHolder") = txtNameOfDSC.Text
        dr("ContactNo") = txtContactNo.Text
        dr("DesinationOfDSCHolder") = txtDesignation.Text.Trim
        dr("NameOfAuthorisedSignatory") = txtNameOfAuthoritySignatory.Text.Trim
        dr("DSCSerialNo") = txtDSCSerialNo.Text.Trim
        dr("NameOfDSCIssuingAuthority") = cboNameOfIssuingAuthority.Text.Trim
        dr("DesignationOfAuthorisedSignatory") = txtDesignation.Text.Trim
        dr("AssesseeEmailID") = txtEmailID.Text.Trim

        ' A new record always adds; an existing one adds only when no DSC row was found.
        If blnAddNew = True Then dt.Rows.Add(dr) Else If dt.Rows.Count = 0 Then dt.Rows.Add(dr)
        UpdateDataSet(strSql, dt)
        dt.Dispose()


    End Sub

    ''' <summary>
    ''' Builds both connection strings by replacing "TaxProTDS" in strRegConnectionString, one with
    ''' "master" and one with "TaxProIT". It first asks master's sys.databases whether TaxProIT
    ''' exists and returns quietly if it does not. Otherwise it inserts one AssesseeInfo row built
    ''' from the form fields.
    ''' </summary>
    Private Sub AddAssesseeToTaxProIT(lnANO As Integer)
        Dim cntIT As SqlConnection
        Dim strIT As String = strRegConnectionString.Replace("TaxProTDS", "TaxProIT")
        Dim str As String = strRegConnectionString.Replace("TaxProTDS", "master")
        Dim cnMaster As SqlConnection
        cnMaster = New SqlConnection(str)
        cnMaster.Open()

        Dim strQry As String
        Dim sqlComm As New SqlCommand
        Dim daTDS As New SqlDataAdapter
        strQry = "select * from sys.databases where name='TaxProIT'"
        sqlComm = New SqlCommand(strQry, cnMaster)
        Dim sqlDR As SqlDataReader
        sqlDR = sqlComm.ExecuteReader()
        If sqlDR.HasRows = False Then
            sqlDR.Close()
            cnMaster.Close()
            sqlComm = Nothing
            Exit Sub
        End If
        sqlDR.Close()
        cnMaster.Close()
        sqlComm = Nothing


        Dim dtTDS As New DataTable
        cntIT = New SqlConnection(strIT)
        cntIT.Open()
        ' AssesseeNo -1 is used here only to get the AssesseeInfo column layout for NewRow.
        strQry = "Select * From AssesseeInfo Where AssesseeNo=-1"
        daTDS = New SqlDataAdapter(strQry, cntIT)
        daTDS.Fill(dtTDS)
        Dim dr As DataRow
        dr = dtTDS.NewRow
        dr("Name_Prefix") = txtPrefix.Text
        dr("FirstName") = txtFName.Text
        dr("MiddleName") = txtMName.Text
        dr("LastName") = txtLName.Text
        dr("AssesseeName") = strAssesseeName
        dr("FatherName") = txtFatherName.Text
        dr("PAN") = txtPAN.Text
        dr("TAN") = txtTAN.Text
        dr("OfficeName") = txtOfficeName.Text
        dr("DOB") = mskDOB.Text
        dr("Sex") = cboGender.Text
        dr("ResidentialStatus") = cboResStatus.Text
        dr("PAFlat") = txtFlat.Text
        dr("PAPremises") = txtPremises.Text
        dr("PARoad") = txtRoad.Text
        dr("PAArea") = txtArea.Text
        dr("PATown") = txtCity.Text
        dr("PADistrict") = txtDistrict.Text
        dr("PAState") = cboState.Text
        dr("PAPin") = mskPIN.Text
        dr("PASTDCode") = txtSTD1.Text
        dr("PAPhone") = txtPhone1.Text
        dr("PAMobileNo") = txtMobile1.Text
        dr("PAFax") = txtFAXNo.Text

        ' The residential-address and representative fields are stored as empty strings, and
        ' EnableStatus is set to 1.
        dr("RAFlat") = ""
        dr("RAPremises") = ""
        dr("RARoad") = ""
        dr("RAArea") = ""
        dr("RATown") = ""
        dr("RADistrict") = ""
        dr("RAState") = ""
        dr("RAPin") = ""
        dr("RASTDCode") = ""
        dr("RAPhone") = ""
        dr("RAMobile") = ""
        dr("RAFax") = ""
        dr("eFileMail") = txtEmail1.Text
        dr("eMail2") = txtEmail2.Text
        dr("Assessee_Group") = cboGroup.Text
        dr("eFilePwd") = txtITEfilingPassword.Text
        dr("File_No") = txtFileNo.Text
        dr("Ward") = cboWard.Text
        dr("AuthName") = txtPRNAme.Text
        dr("AuthFName") = txtPRFatherName.Text
        dr("AuthPAN") = txtPRPAN.Text
        dr("AuthDOB") = mskPRDOB.Text
        dr("AuthMail") = txtPREmail1.Text
        dr("AuthCap") = txtPRDesignation.Text
        ' The phone is stored as STD code and number joined by a hyphen, so "022" and "12345678"
        ' give "022-12345678".
        dr("AuthPhone") = txtPRStd.Text + "-" + txtPRPhone.Text

        dr("status") = cboStatus.Text

        dr("EnableStatus") = 1
        dr("EmpCat") = 0
        dr("TrustReg") = ""
        dr("RegDate") = ""
        dr("AssesseeLock") = ""
        dr("RepName") = ""
        dr("RepAdd") = ""
        dr("RepPAN") = ""
        dtTDS.Rows.Add(dr)
        Dim sqlb As New SqlCommandBuilder()
        ' The command builder attached to the adapter generates the INSERT that Update uses for
        ' the added row; without it, Update has no insert command.
        sqlb = New SqlCommandBuilder(daTDS)
        daTDS.Update(dtTDS)
        daTDS.Dispose()
        dtTDS.Dispose()
        cntIT.Close()

    End Sub

End Class
