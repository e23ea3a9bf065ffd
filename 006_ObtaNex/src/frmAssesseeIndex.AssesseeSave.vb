' Saves and reloads one assessee's data for this form, and deletes one or all assessees.
' btnSave_Click runs SaveAssesseeInfo, then SaveBankInfo, then SaveDSC in that order. It stops
' after the first if blnAssesseeSaveFailed is set, because the later saves of a new record need
' the number SaveAssesseeInfo stores in lnNewAssesseeNo. The blnAddNew and blnModify flags are set
' by the Add and Modify buttons and cleared by Save and Cancel, and every routine reads them. For
' an existing record, the assessee number is read from the third subitem of the selected list
' item.
Option Strict Off
Option Explicit On
Imports System.io
Imports System.Data.SqlClient
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True when SaveAssesseeInfo hits an error or cannot recover the number of a newly
    ''' inserted assessee; btnSave_Click reads it to skip the bank and DSC saves, which would
    ''' otherwise be written against an unknown assessee.
    ''' </summary>
    Private blnAssesseeSaveFailed As Boolean

    ''' <summary>
    ''' Writes the TDS_AssesseeInfo row, then the TDS_TDSAuthority row, from the form's fields. Both
    ''' tables are loaded with a select, a row is edited or created, and the table is handed back to
    ''' Connect.UpdateDataSet. For new records the generated number is read back between the two
    ''' writes.
    ''' </summary>
    Private Sub SaveAssesseeInfo()
        Dim strSQL As String
        Dim lstList As ListViewItem
        Dim objRS As DataTable
        Dim objRS2 As DataTable
        Dim objRW As DataRow
        Dim strFullName As String
        Dim strSQL1 As String


        On Error GoTo LogError

        ' Reset on every call so a failure from an earlier save does not block this one.
        blnAssesseeSaveFailed = False
        If blnAddNew Then
            ' No assessee has number -1, so this returns an empty table that still carries the
            ' column schema, letting NewRow build a row with the right columns.
            strSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =-1"
        Else
            lstList = Me.lstList.SelectedItems.Item(0)
            ' The selected list item's subitem 2 holds the assessee number; it is placed in the
            ' SQL unquoted, as a numeric literal.
            strSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
        End If

        objRS = Connect.GetTable(strSQL)
        If blnAddNew Then
            objRW = objRS.NewRow()
        Else
            ' Assumes the selected assessee has a row; if none is returned, Rows(0) raises an
            ' error, which goes to LogError and sets the failure flag.
            objRW = objRS.Rows(0)
        End If

        objRW("PAN") = txtPAN.Text
        objRW("TAN") = txtTAN.Text
        objRW("Date_of_Birth") = mskDOB.Text

        objRW("Status") = cboStatus.Text
        objRW("Residential_Status") = cboResStatus.Text
        objRW("Name_Prefix") = txtPrefix.Text.Trim
        objRW("FirstName") = txtFName.Text.Trim
        objRW("MiddleName") = txtMName.Text.Trim
        objRW("LastName") = txtLName.Text.Trim


        ' Full name is first, middle (if any) and last joined by single spaces, e.g. "Ram", "",
        ' "Das" gives "Ram Das"; with first and middle both empty it is just the last name, e.g.
        ' "Das".
        strFullName = txtFName.Text
        If Not txtMName.Text.Trim = "" Then
            strFullName = strFullName & " " & txtMName.Text.Trim
        End If
        If strFullName = "" Then
            strFullName = txtLName.Text
        Else
            strFullName = strFullName & " " & txtLName.Text.Trim
        End If
        objRW("Assessee_Name") = strFullName

        objRW("Father_Name") = txtFatherName.Text.Trim
        objRW("Office_Name") = txtOfficeName.Text.Trim
        objRW("GSTIN") = txtGSTIN.Text.Trim
        objRW("BranchName") = txtBranchName.Text.Trim
        objRW("Category") = cboCategoryMain.Text.Trim
        objRW("Address1") = txtFlat.Text.Trim
        objRW("Address2") = txtPremises.Text.Trim
        objRW("Address3") = txtRoad.Text.Trim
        objRW("Address4") = txtArea.Text.Trim
        objRW("City") = txtCity.Text.Trim
        objRW("District") = txtDistrict.Text.Trim
        objRW("PIN") = mskPIN.Text.Trim
        objRW("State") = cboState.Text.Trim

        objRW("STDCode") = txtSTD1.Text.Trim
        objRW("Phone") = txtPhone1.Text.Trim
        objRW("AltSTD") = txtSTD2.Text.Trim
        objRW("AltPhone") = txtPhone2.Text.Trim

        objRW("MobileNo") = txtMobile1.Text.Trim
        objRW("MobileNo2") = txtMobile2.Text.Trim
        objRW("eMail") = txtEmail1.Text.Trim
        objRW("Email2") = txtEmail2.Text.Trim
        objRW("Sex") = cboGender.Text.Trim

        objRW("Ward") = cboWard.Text.Trim
        objRW("Fax") = txtFAXNo.Text.Trim
        objRW("Assessee_Group") = cboGroupMain.Text.Trim
        objRW("SubGroup") = cboSubGroupMain.Text.Trim
        objRW("AsdhaarNo") = txtAadhaarNo.Text.Trim
        objRW("File_No") = txtFileNo.Text.Trim
        objRW("Remarks") = txtRemark.Text.Trim
        objRW("TANRegNo") = txtTANRegNo.Text.Trim
        objRW("ITEfilingPassword") = txtITEfilingPassword.Text.Trim
        objRW("NSDLLogin") = txtNSDLID.Text.Trim
        objRW("NSDLPassword") = txtNSDLPassword.Text.Trim
        objRW("TRACESLogin") = txtTRACESID.Text.Trim
        objRW("TRACESPassword") = txtTRACESPassword.Text.Trim

        objRW("TDSLogin") = txtTDSLoginID.Text.Trim
        objRW("TDSPassword") = txtTDSPassword.Text.Trim

        objRW("DeductorType") = cboDeductorType.Text.Trim


        ' These three columns are written only if the loaded table has them, so the save works on
        ' databases with or without those columns.
        If objRS.Columns.Contains("TaxPayerID") = True Then
            objRW("TaxPayerID") = txtTaxPayerID.Text
        End If
        If objRS.Columns.Contains("TaxPayerPassword") = True Then
            objRW("TaxPayerPassword") = txtTaxPayerPassword.Text
        End If

        If objRS.Columns.Contains("DeductorEfilingOtherFormPassword") = True Then
            objRW("DeductorEfilingOtherFormPassword") = txtDeductorEfilingOtherFormPassword.Text
        End If

        ' NewRow only creates a detached row; it must be added to the table for the update to
        ' insert it. An existing row is already in the table and is saved as a modification.
        If blnAddNew Then
            objRS.Rows.Add(objRW)
        End If

        Connect.UpdateDataSet(strSQL, objRS)

        If blnAddNew Then ''''''''''''''''''''''''''''''''

            ' The new record's number is recovered as the highest AssesseeNo whose name, PAN, TAN
            ' and date of birth match what was just saved; single quotes are doubled so the values
            ' stay valid SQL string literals.
            strSQL1 = "Select Max(AssesseeNo) from TDS_AssesseeInfo Where Assessee_Name ='" & strFullName.Replace("'", "''") & "' And PAN ='" & txtPAN.Text.Replace("'", "''") & "' And TAN ='" & txtTAN.Text.Replace("'", "''") & "' And Date_of_Birth ='" & mskDOB.Text.Replace("'", "''") & "'"

            ' A result that Val reads as 0 marks the save failed and leaves before the authority
            ' row is written, so no child row is created with number 0.
            lnNewAssesseeNo = Val(Connect.Getsqlvalue(strSQL1, Nothing).ToString)
            If lnNewAssesseeNo = 0 Then
                blnAssesseeSaveFailed = True
                Exit Sub
            End If

        End If  '''''''''''''''''''''''''''''''''

        If blnAddNew Then
            ' Same -1 trick as above: an empty TDS_TDSAuthority table with its schema, ready for a
            ' new row.
            strSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =-1"
        Else
            lstList = Me.lstList.SelectedItems.Item(0)
            strSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
        End If

        objRS2 = Connect.GetTable(strSQL)

        If blnAddNew Then
            objRW = objRS2.NewRow()
            objRW("AssesseeNo") = lnNewAssesseeNo
        Else
            ' An existing assessee may have no authority row yet; one is then created using
            ' TaxPro_TDS.lnAssesseeNo rather than the list subitem.
            If objRS2.Rows.Count = 0 Then
                objRW = objRS2.NewRow()
                objRW("AssesseeNo") = TaxPro_TDS.lnAssesseeNo
            Else
                objRW = objRS2.Rows(0)
                objRW("AssesseeNo") = objRS2.Rows(0).Item("AssesseeNo")
            End If
        End If

        objRW("PRName") = txtPRNAme.Text.Trim
        objRW("PRFatherName") = txtPRFatherName.Text.Trim
        objRW("PRDOB") = mskPRDOB.Text.Trim
        objRW("PRPAN") = txtPRPAN.Text.Trim
        objRW("PRDesignation") = txtPRDesignation.Text.Trim
        objRW("PRMobileNo") = txtPRMobileNo.Text.Trim
        objRW("PRFlat") = txtPRFlat.Text.Trim
        objRW("PRPremises") = txtPRPremises.Text.Trim
        objRW("PRRoad") = txtPRRoad.Text.Trim
        objRW("PRArea") = txtPRArea.Text.Trim
        objRW("PRCity") = txtPRCity.Text.Trim
        objRW("PRPin") = txtPRPIN.Text.Trim
        objRW("PRState") = cboPRState.Text.Trim

        objRW("PRSTD") = txtPRStd.Text.Trim
        objRW("PRPhone") = txtPRPhone.Text.Trim
        objRW("PRALTSTD") = txtPRAltStd.Text.Trim
        objRW("PRAltPhone") = txtPRAltPhone.Text.Trim

        objRW("PREmailID") = txtPREmail1.Text.Trim
        objRW("PRAltEmail") = txtPREmail2.Text.Trim
        objRW("PAOCode") = txtPAOCode.Text.Trim

        objRW("DDOCode") = txtDDOCode.Text.Trim
        objRW("PAORegistrationNumber") = txtPAORegNo.Text.Trim
        objRW("DDORegistrationNumber") = txtDDORegNo.Text.Trim
        objRW("AccountOfficerIDNo") = txtAIN.Text.Trim
        objRW("MinistryType") = cboMinistryType.Text.Trim
        objRW("MinistryCode") = cboMinistryName.Text.Trim
        objRW("MinistryOtherName") = txtOtherName.Text.Trim
        objRW("StateName") = cboStateName.Text.Trim
        objRW("CITAddress") = txtCITAddress.Text.Trim
        objRW("CitCity") = txtCITCity.Text.Trim

        objRW("CITPin") = txtCITPincode.Text.Trim

        ' Only a freshly created row needs adding; an existing row was edited in place and is
        ' already tracked by the table.
        If blnAddNew Then
            objRS2.Rows.Add(objRW)
        Else
            If objRS2.Rows.Count = 0 Then
                objRS2.Rows.Add(objRW)
            End If
        End If


        Connect.UpdateDataSet(strSQL, objRS2)

        objRS.Dispose()
        objRS2.Dispose()
        objRS = Nothing

Exit_Function:
        Exit Sub

' Any error in either table write lands here and sets the failure flag, so btnSave_Click stops
' before SaveBankInfo and SaveDSC.
LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : SaveAssesseeInfo"
        blnAssesseeSaveFailed = True
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Function

    End Sub

    ''' <summary>
    ''' Replaces the assessee's bank rows with the filled rows of the bank grid. For an existing
    ''' assessee, all its TDS_Bank rows are deleted first, and every grid row is inserted as new.
    ''' The grid's ID column (0) is not written back, so row IDs are not carried over.
    ''' </summary>
    Private Sub SaveBankInfo()
        Dim strSQL As String
        Dim lstList As ListViewItem
        Dim objRS As DataTable
        Dim objRW As DataRow
        Dim i As Short


        On Error GoTo LogError

        ' In edit mode there is nothing to save against without a selected assessee.
        If Not blnAddNew Then
            If Me.lstList.SelectedItems.Count = 0 Then
                Exit Sub
            End If
        End If


        Dim j As Short
        If blnAddNew Then
            strSQL = "Select * From TDS_Bank Where AssesseeNo =-1"
        Else
            lstList = Me.lstList.SelectedItems.Item(0)
            ' The delete runs before the select, so the select returns no rows for this assessee
            ' and every grid row is added fresh. An error after this point leaves the assessee
            ' with no bank rows.
            strSQL = "Delete From TDS_Bank Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
            Connect.RunSql(strSQL)
            strSQL = "Select * From TDS_Bank Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
        End If

        objRS = Connect.GetTable(strSQL)
        ' Reads grid rows 0 through NonEmptyRowCount-1, one table row per grid row. With an empty
        ' grid no update runs, but for an existing assessee the delete above has already removed
        ' all its bank rows.
        If Me.sprBank_Sheet1.NonEmptyRowCount > 0 Then
            For j = 0 To Me.sprBank_Sheet1.NonEmptyRowCount - 1
                objRW = objRS.NewRow()
                If blnAddNew Then
                    ' A new assessee gets the number recovered by SaveAssesseeInfo; an existing
                    ' one uses TaxPro_TDS.lnAssesseeNo.
                    objRW("AssesseeNo") = lnNewAssesseeNo
                Else
                    objRW("AssesseeNo") = TaxPro_TDS.lnAssesseeNo
                End If

                ' Grid column layout, shared with LoadBankInfo: 0 ID, 1 City, 2 bank name, 3
                ' branch address, 4 BSR, 5 MICR, 6 IFSC, 7 account number, 8 account type, 9 ECS.
                objRW("BankName") = Me.sprBank_Sheet1.Cells(j, 2).Text
                objRW("BranchAddress") = Me.sprBank_Sheet1.Cells(j, 3).Text
                objRW("BSRCode") = Me.sprBank_Sheet1.Cells(j, 4).Text

                objRW("MICR_Code") = Me.sprBank_Sheet1.Cells(j, 5).Text
                objRW("IFSCCode") = Me.sprBank_Sheet1.Cells(j, 6).Text
                objRW("Account_Number") = Me.sprBank_Sheet1.Cells(j, 7).Text
                objRW("Account_Type") = Me.sprBank_Sheet1.Cells(j, 8).Text
                ' ECS is stored as 1 only when the cell text starts with an upper-case "Y", e.g.
                ' "Yes" gives 1, while "No", "yes" and blank give 0.
                If Me.sprBank_Sheet1.Cells(j, 9).Text = "" Then
                    objRW("ECS") = 0
                Else
                    objRW("ECS") = Val(IIf(Me.sprBank_Sheet1.Cells(j, 9).Text.Substring(0, 1) = "Y", 1, 0))
                End If
                objRW("City") = Me.sprBank_Sheet1.Cells(j, 1).Text

                objRS.Rows.Add(objRW)
            Next
            Connect.UpdateDataSet(strSQL, objRS)
        End If

        objRS.Dispose()
        objRS = Nothing

Exit_Function:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : SaveBankInfo"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Function

    End Sub

    ''' <summary>
    ''' Fills the bank grid from TDS_Bank for the selected assessee, using the same column layout
    ''' SaveBankInfo reads back, and turns ECS 1 into "Yes" and anything else into "No".
    ''' </summary>
    Private Sub LoadBankInfo()
        Dim lstList As ListViewItem
        Dim objRS As DataTable
        Dim strSQL As String
        Dim i As Short


        On Error GoTo LogError

        If Me.lstList.SelectedItems.Count = 0 Then Exit Sub
        lstList = Me.lstList.SelectedItems.Item(0)
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_Bank Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
        objRS = Connect.GetTable(strSQL)

        Application.DoEvents()

        ' Setting RowCount to 0 first clears cells left from the previously shown assessee; the
        ' grid then starts with 5 blank rows.
        Me.sprBank_Sheet1.RowCount = 0
        Me.sprBank_Sheet1.RowCount = 5

        Dim j As Short


        For j = 0 To objRS.Rows.Count - 1
            ' The grid grows once j reaches the last row, keeping one blank row below the data.
            ' For example, 5 records fill rows 0-4 and leave row 5 blank, while 3 records leave
            ' rows 3-4 blank.
            If j >= (Me.sprBank_Sheet1.RowCount - 1) Then
                Me.sprBank_Sheet1.RowCount = Me.sprBank_Sheet1.RowCount + 1
            End If
            Me.sprBank_Sheet1.Cells(j, 0).Text = objRS.Rows(j).Item("ID").ToString
            Me.sprBank_Sheet1.Cells(j, 1).Text = objRS.Rows(j).Item("City").ToString
            Me.sprBank_Sheet1.Cells(j, 2).Text = objRS.Rows(j).Item("BankName").ToString
            Me.sprBank_Sheet1.Cells(j, 3).Text = objRS.Rows(j).Item("BranchAddress").ToString
            Me.sprBank_Sheet1.Cells(j, 4).Text = objRS.Rows(j).Item("BSRCode").ToString
            Me.sprBank_Sheet1.Cells(j, 5).Text = objRS.Rows(j).Item("MICR_Code").ToString
            Me.sprBank_Sheet1.Cells(j, 6).Text = objRS.Rows(j).Item("IFSCCode").ToString
            Me.sprBank_Sheet1.Cells(j, 7).Text = objRS.Rows(j).Item("Account_Number").ToString
            Me.sprBank_Sheet1.Cells(j, 8).Text = objRS.Rows(j).Item("Account_Type").ToString
            If objRS.Rows(j).Item("ECS") = 1 Then
                Me.sprBank_Sheet1.Cells(j, 9).Text = "Yes"
            Else
                Me.sprBank_Sheet1.Cells(j, 9).Text = "No"
            End If

        Next

        objRS.Dispose()
        objRS = Nothing

Exit_Function:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : LoadBankInfo "
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Function
    End Sub

    Private Sub lstList_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' When password security is on, non-Admin users need the "Add Assessee" permission. Otherwise
    ''' the form is cleared, unlocked and switched into add mode for btnSave_Click.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        On Error GoTo LogError
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            If GetModulePermission("Add Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Add Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        blnAddNew = True

        btnSave.BackgroundImage = Me.btnImage.Image

        Timer1.Enabled = True
        ClearAssesseeInfo()
        LockAssesseeInfo(False)

Exit_Sub:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : btnAdd_Click"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Sub
    End Sub
    ''' <summary>
    ''' After confirmation, deletes every row with the given AssesseeNo from the database's tables,
    ''' leaving out the five listed system tables. On SQL Server every user table is tried; on MySQL
    ''' only tables that have an AssesseeNo column are listed.
    ''' </summary>
    Private Sub DeleteAssessee(ByVal lnANO As Long)
        Dim sCmd As SqlCommand
        Dim da As SqlDataAdapter

        Dim SQLstring As String
        Dim dt As DataTable
        On Error GoTo LogError



        If MsgBox("Do you want to Delete the Selected Assessee and all its related data from Database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If blnIsMySql = False Then

                sCmd = New SqlCommand
                da = New SqlDataAdapter
                dt = New DataTable

                DataGateway.CheckDatabaseConnection()


                SQLstring = "Select Name From sys.tables Where name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
                da = New SqlDataAdapter(SQLstring, cnTPTDS)

                Dim i As Integer
                da.Fill(dt)
                For i = 0 To dt.Rows.Count - 1
                    ' Tables without an AssesseeNo column make the delete fail; Resume Next lets
                    ' the loop move on to the next table. It stays in effect for the rest of this
                    ' procedure, so later errors here do not reach LogError.
                    On Error Resume Next
                    ' Table names are bracketed so names with spaces or reserved words still parse
                    ' in SQL Server.
                    SQLstring = "Delete From [" & dt.Rows(i).Item("Name") & "] Where AssesseeNo=" & lnANO.ToString
                    sCmd = New SqlCommand(SQLstring, cnTPTDS)
                    sCmd.ExecuteNonQuery()
                    sCmd = Nothing
                Next i

                MsgBox("Deleted Successfully")
                LoadAssesseeList()
                da.Dispose()
                dt.Dispose()


            Else
                Dim SQLstring1 As String
                ' The schema name is quote-doubled and the query is restricted to tables holding
                ' an AssesseeNo column, so each generated delete has a column to filter on.
                SQLstring1 = "SELECT DISTINCT TABLE_NAME as TablesName FROM INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME ='AssesseeNo' AND TABLE_SCHEMA='" & Replace(strMySQLDBname, "'", "''") & "' and TABLE_NAME not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option') ;"
                Dim rst As DataTable = Connect.GetTable(SQLstring1)
                Dim j As Integer
                For j = 0 To rst.Rows.Count - 1
                    SQLstring1 = "Delete From " & rst.Rows(j).Item("TablesName") & " Where AssesseeNo=" & lnANO.ToString
                    Connect.RunSqlResumeNext(SQLstring1)
                Next j
                MsgBox("Deleted Successfully")
                LoadAssesseeList()
                rst.Dispose()

            End If

        End If

Exit_Sub:
        Exit Sub

LogError:

        ' Unlike the other handlers, this one shows the error text to the user and does not log
        ' it.
        MsgBox("Error at frmAssesseeIndex :DeleteAssessee " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume Exit_Sub

    End Sub
    ''' <summary>
    ''' After confirmation, empties every table except the five listed system tables, for SQL Server
    ''' or MySQL depending on blnIsMySql, then reloads the list.
    ''' </summary>
    Private Sub DeleteAllAssessee()
        Dim strSQL As String
        Dim objRS As DataTable
        Dim i As Integer


        On Error GoTo LogError
        If MsgBox("Do you want to Delete All assessee and its related data from the Database?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If blnIsMySql = False Then
                strSQL = "Select Name From sys.tables Where name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
            Else
                strSQL = "Select table_name as Name From information_schema.tables Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND table_name not  in('TDS_DatabaseVersion','ThemeIndex','LicenseDetails','LicenseProducts','TDS_Option')"
            End If


            objRS = Connect.GetTable(strSQL)
            For i = 0 To objRS.Rows.Count - 1

                strSQL = "Delete From " & objRS.Rows(i).Item("Name") & ""
                Connect.RunSql(strSQL)
                ' Truncating after the delete also resets identity or auto-increment counters in
                ' both engines, which a plain delete leaves as they were.
                strSQL = "Truncate Table " & objRS.Rows(i).Item("Name") & ""
                Connect.RunSql(strSQL)
            Next i

            ShowMessage("Deleted Successfully")
            LoadAssesseeList()
            objRS.Dispose()
            objRS = Nothing

        End If
Exit_Function:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex :DeleteAllAssessee "
        ClsError.LogError(s)
        ClsError.ReportErrors()


        Resume Exit_Function

    End Sub

    ''' <summary>
    ''' Checks the "Update / Modify Assessee" permission the same way btnAdd_Click does, then enters
    ''' edit mode. The list is disabled so the selected item, which the save routines read the
    ''' assessee number from, cannot change mid-edit.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        On Error GoTo LogError

        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            If GetModulePermission("Update / Modify Assessee") <> "Yes" Then
                MsgBox("You don't have permission to Update / Modify Assessee. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                Exit Sub

            End If
        End If
        blnModify = True

        btnSave.BackgroundImage = btnImage.Image


        lstList.Enabled = False
        Timer1.Enabled = True

        Me.cboStatus.BackColor = Color.FromArgb(242, 236, 255)
        LockAssesseeInfo(False)

Exit_Sub:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : btnModify_Click"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Sub

    End Sub

    ''' <summary>
    ''' Leaves add and edit modes, restores button looks and relocks the fields; field contents are
    ''' not reloaded here.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        On Error GoTo LogError

        blnAddNew = False
        blnModify = False
        Timer1.Enabled = False
        btnSave.BackgroundImage = btnImage.BackgroundImage

        btnAdd.BackgroundImage = btnImage.BackgroundImage
        btnModify.BackgroundImage = btnImage.BackgroundImage
        btnSave.Text = "Save Assessee Info"
        lstList.Enabled = True

        LockAssesseeInfo(True)

Exit_Sub:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : btnCancel_Click"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Sub

    End Sub

    ''' <summary>
    ''' Validates that there is a record to save, runs the three save routines in order, refreshes
    ''' the list and returns the form to locked browse mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim blnIsAddNew As Boolean
        Dim strname As String

        On Error GoTo LogError

        ' Outside add mode the save routines read SelectedItems(0), so there must be a selection.
        If Not blnAddNew Then ''''If ADD New Not clicked
            If lstList.SelectedItems.Count = 0 Then
                Exit Sub
            End If
        End If

        If blnModify = True Then
            If lstList.SelectedItems.Count = 0 Then
                Exit Sub
            End If
        End If



        ' Order matters: SaveBankInfo and SaveDSC use lnNewAssesseeNo, which SaveAssesseeInfo sets
        ' for new records, and they are skipped if that save failed.
        SaveAssesseeInfo()
        If blnAssesseeSaveFailed Then
            Exit Sub
        End If
        SaveBankInfo()
        SaveDSC()

        If blnAddNew = True Then
            ' Captured here because blnAddNew is cleared below but is still needed for the final
            ' hand-off.
            blnIsAddNew = True
            LoadAssesseeList()
            btnAdd.BackgroundImage = btnImage.BackgroundImage

        Else
            ' Errors while updating the list display are ignored until On Error GoTo LogError is
            ' restored below.
            On Error Resume Next

            ' Rebuilds the display name with the same rule SaveAssesseeInfo uses, so the list
            ' entry matches the saved Assessee_Name without reloading the list.
            strname = txtFName.Text
            If Not txtMName.Text.Trim = "" Then
                strname = strname & " " & txtMName.Text.Trim
            End If
            If strname = "" Then
                strname = txtLName.Text
            Else
                strname = strname & " " & txtLName.Text.Trim
            End If

            Me.lstList.SelectedItems.Item(0).SubItems(0).Text = strname

        End If
        If blnModify Then
            LoadAssesseeList()
            btnModify.BackgroundImage = btnImage.BackgroundImage
            Me.lstList.SelectedItems.Item(0).EnsureVisible()
            Me.lstList.Focus()
        End If
        On Error GoTo LogError
        Timer1.Enabled = False
        btnSave.Text = "Save Assessee Info"
        blnAddNew = False
        blnModify = False
        LockAssesseeInfo(True)
        lstList.Enabled = True

        ' Only newly added assessees are passed on, and only when blnShowNewAssesseeInTPIT is set
        ' and the database is not MySQL.
        If blnShowNewAssesseeInTPIT And blnIsAddNew And Not blnIsMySql Then
            AddAssesseeToTaxProIT(lnNewAssesseeNo)
        End If

Exit_Sub:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : btnSave_Click"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Sub

    End Sub

    ''' <summary>
    ''' Writes the assessee's TDS_DSC row the same way SaveAssesseeInfo writes the authority row.
    ''' The -1 select gives an empty table for new records, and an existing assessee without a row
    ''' gets one numbered from TaxPro_TDS.lnAssesseeNo.
    ''' </summary>
    Private Sub SaveDSC()
        Dim strSQL As String
        Dim lstList As ListViewItem
        Dim objRS As DataTable
        Dim objRW As DataRow
        On Error GoTo LogError
        If blnAddNew Then
            strSQL = "Select * From TDS_DSC Where AssesseeNo =-1"
        Else
            lstList = Me.lstList.SelectedItems.Item(0)
            strSQL = "Select * From TDS_DSC Where AssesseeNo =" & lstList.SubItems(2).Text.ToString
        End If

        objRS = Connect.GetTable(strSQL)
        If blnAddNew Then
            objRW = objRS.NewRow
            objRW("AssesseeNo") = lnNewAssesseeNo
        Else
            If objRS.Rows.Count = 0 Then
                objRW = objRS.NewRow
                objRW("AssesseeNo") = TaxPro_TDS.lnAssesseeNo
            Else
                objRW = objRS.Rows(0)
                objRW("AssesseeNo") = objRS.Rows(0).Item("AssesseeNo")
            End If
        End If

        objRW("UserIDForDSC") = txtUserID.Text
        objRW("ClassOfDSC") = cboClassOfDSC.Text
        objRW("NameOfDSCHolder") = txtNameOfDSC.Text
        objRW("ContactNo") = txtContactNo.Text
        ' The same designation text box fills both the DSC holder's and the authorised signatory's
        ' designation.
        objRW("DesinationOfDSCHolder") = txtDesignation.Text.Trim
        objRW("NameOfAuthorisedSignatory") = txtNameOfAuthoritySignatory.Text.Trim
        objRW("DSCSerialNo") = txtDSCSerialNo.Text.Trim
        objRW("NameOfDSCIssuingAuthority") = cboNameOfIssuingAuthority.Text.Trim
        objRW("DesignationOfAuthorisedSignatory") = txtDesignation.Text.Trim
        objRW("AssesseeEmailID") = txtEmailID.Text.Trim

        ' A row is added only when it was newly created; an existing row was edited in place.
        If blnAddNew Then
            objRS.Rows.Add(objRW)
        Else
            If objRS.Rows.Count = 0 Then
                objRS.Rows.Add(objRW)
            End If
        End If

        Connect.UpdateDataSet(strSQL, objRS)


        objRS.Dispose()
        objRS = Nothing

Exit_Function:
        Exit Sub

LogError:
        Dim s As String
        s = "Error at frmAssesseeIndex : SaveDSC"
        ClsError.LogError(s)
        ClsError.ReportErrors()

        Resume Exit_Function
    End Sub

End Class
