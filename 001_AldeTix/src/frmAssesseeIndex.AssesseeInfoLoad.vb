' Fills the assessee form from the database for whichever row is selected in lstList. The third
' sub-item of the first selected row is taken as the assessee number and used to query both
' TDS_AssesseeInfo and TDS_TDSAuthority. Only the first row of each result is copied into the text
' boxes, masked boxes and combos: DBNull becomes an empty string, dates are reformatted, and coded
' values are turned into combo indexes. The status code also changes the layout, showing or hiding
' the father-name and Aadhaar fields. The assessee name goes to a shared GalreRen_TDS member
' rather than to a control, so the last load here decides what other code sees.
Imports AldeTix.GalreRen_TDS
Imports AldeTix.Connect
Imports AldeTix.Validation
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports System.ComponentModel
Imports GalreRenUpdate.GalreRen
Imports System.Data.SqlClient
Imports TPITTDSTools.ITTDSTOOls
Imports System.Security.Cryptography
Imports System.Security
Imports System.Web
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the current list selection and overwrites the form's controls in place, so call it
    ''' after the selection changes. A control is left untouched when its table has no row, and also
    ''' on a few other paths noted below, so it can keep text from the record shown before.
    ''' </summary>
    Private Sub LoadAssesseeInfo()

        ' With nothing selected the method returns before any query, and the form keeps its
        ' current contents.
        If Me.lstList.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim strSQL As String
        Dim objItem As ListViewItem
        Dim dtTableAssesseeInfo As DataTable
        Dim dtTableTDSAuthority As DataTable

        ' Only the first selected item is used, even if the list allows more than one selection.
        objItem = Me.lstList.SelectedItems.Item(0)

        ' Val reads the leading number from the sub-item text, so "1025" gives 1025 and "12abc"
        ' gives 12. Text with no leading digits, including an empty string, gives 0, and the query
        ' then asks for AssesseeNo =0.
        strSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & Val(objItem.SubItems(2).Text.ToString)
        dtTableAssesseeInfo = GetTable(strSQL)

        ' Uses the same key as the query above, so the two tables describe the same assessee.
        strSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(objItem.SubItems(2).Text.ToString)
        dtTableTDSAuthority = GetTable(strSQL)

        ' Only the authority result is checked for Nothing. If it is Nothing, no control is
        ' changed.
        If IsNothing(dtTableTDSAuthority) Then Exit Sub

        ' i stays 0 throughout, so when several rows share an assessee number only the first row
        ' of each table is shown.
        Dim i As Integer = 0
        If dtTableAssesseeInfo.Rows.Count > 0 Then

            ' Each field uses the same pattern: DBNull maps to "", and any other value is shown
            ' through ToString. IIf evaluates both of its arguments, so the column is read twice.
            txtPAN.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("PAN")), "", dtTableAssesseeInfo.Rows(i).Item("PAN")).ToString

            txtTAN.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TAN")), "", dtTableAssesseeInfo.Rows(i).Item("TAN")).ToString

            ' An empty TAN is not marked as an error; only non-empty text that CheckTAN rejects
            ' turns the box pink. And does not short-circuit, so CheckTAN runs on the empty string
            ' too.
            If CheckTAN(txtTAN.Text) = False And txtTAN.Text <> "" Then
                txtTAN.BackColor = Color.LightPink
            Else
                txtTAN.BackColor = Color.FromArgb(242, 236, 255)
            End If

            ' The stored value is shown only if IsDate accepts its text. It is then reformatted as
            ' day/month/year, so a date of 7 March 1985 shows as 07/03/1985. Otherwise mskDOB
            ' keeps whatever it held before.
            If IsDate(IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Date_of_Birth")), "", dtTableAssesseeInfo.Rows(i).Item("Date_of_Birth")).ToString) Then
                mskDOB.Text = CDate(IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Date_of_Birth")), "", dtTableAssesseeInfo.Rows(i).Item("Date_of_Birth")).ToString).ToString("dd/MM/yyyy")
            End If

            ' Same rule as the birth date: a value that is not a date leaves mskTAD unchanged.
            If IsDate(IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TAD")), "", dtTableAssesseeInfo.Rows(i).Item("TAD")).ToString) Then
                mskTAD.Text = CDate(IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TAD")), "", dtTableAssesseeInfo.Rows(i).Item("TAD")).ToString).ToString("dd/MM/yyyy")
            End If

            txtToken.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TToken")), "", dtTableAssesseeInfo.Rows(i).Item("TToken")).ToString
            txtTokenExp.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TVTo")), "", dtTableAssesseeInfo.Rows(i).Item("TVTo")).ToString

            Dim strStatus As String

            strStatus = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Status")), "", dtTableAssesseeInfo.Rows(i).Item("Status")).ToString

            ' The codes "0" to "12" each select the combo entry with that index, so the combo must
            ' hold at least 13 items or setting the index throws. Only the exact text matches:
            ' "07" matches nothing and ends up in the Else branch. Any other value, including an
            ' empty one, is written to the combo's Text as it stands.
            If strStatus = CType(0, String) Then
                cboStatus.SelectedIndex = 0
            ElseIf strStatus = CType(1, String) Then
                cboStatus.SelectedIndex = 1
            ElseIf strStatus = CType(2, String) Then
                cboStatus.SelectedIndex = 2
            ElseIf strStatus = CType(3, String) Then
                cboStatus.SelectedIndex = 3
            ElseIf strStatus = CType(4, String) Then
                cboStatus.SelectedIndex = 4
            ElseIf strStatus = CType(5, String) Then
                cboStatus.SelectedIndex = 5
            ElseIf strStatus = CType(6, String) Then
                cboStatus.SelectedIndex = 6
            ElseIf strStatus = CType(7, String) Then
                cboStatus.SelectedIndex = 7
            ElseIf strStatus = CType(8, String) Then
                cboStatus.SelectedIndex = 8
            ElseIf strStatus = CType(9, String) Then
                cboStatus.SelectedIndex = 9
            ElseIf strStatus = CType(10, String) Then
                cboStatus.SelectedIndex = 10
            ElseIf strStatus = CType(11, String) Then
                cboStatus.SelectedIndex = 11
            ElseIf strStatus = CType(12, String) Then
                cboStatus.SelectedIndex = 12
            Else
                cboStatus.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Status")), "", dtTableAssesseeInfo.Rows(i).Item("Status")).ToString
            End If

            ' This depends on the status index chosen just above, so the two steps must stay in
            ' this order. Index 0 shows the father-name and Aadhaar fields and shrinks the
            ' last-name box to 195 pixels at x=472. Any other index, including -1, hides those
            ' fields and widens the last-name box to 516 pixels from x=149. BringToFront keeps the
            ' widened box on top of the hidden controls' area.
            If cboStatus.SelectedIndex = 0 Then
                txtLName.Location = New Point(472, 65)
                txtLName.Width = 195
                lblFatherName.Visible = True
                txtFatherName.Visible = True
                lblAadhaar.Visible = True
                txtAadhaarNo.Visible = True
            Else
                txtLName.BringToFront()
                txtLName.Location = New Point(149, 65)
                txtLName.Width = 516
                lblFatherName.Visible = False
                txtFatherName.Visible = False
                lblAadhaar.Visible = False
                txtAadhaarNo.Visible = False
            End If
            Dim strResidentialStatus As String

            strResidentialStatus = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Residential_Status")), "", dtTableAssesseeInfo.Rows(i).Item("Residential_Status")).ToString

            ' Works like the status mapping but covers only "0", "1" and "2", so cboResStatus
            ' needs at least three items. Any other value goes straight to the combo's Text.
            If strResidentialStatus = CType(0, String) Then
                cboResStatus.SelectedIndex = 0
            ElseIf strResidentialStatus = CType(1, String) Then
                cboResStatus.SelectedIndex = 1
            ElseIf strResidentialStatus = CType(2, String) Then
                cboResStatus.SelectedIndex = 2
            Else
                cboResStatus.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Residential_Status")), "", dtTableAssesseeInfo.Rows(i).Item("Residential_Status")).ToString

            End If

            lblOldAssesseeNo.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("OldAssesseeNo")), "", dtTableAssesseeInfo.Rows(i).Item("OldAssesseeNo")).ToString

            ' The deductor name goes into the shared GalreRen_TDS member, not into a box on this
            ' form. Other code reading that member sees the last deductor loaded here.
            GalreRen_TDS.strAssesseeName = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Assessee_Name")), "", dtTableAssesseeInfo.Rows(i).Item("Assessee_Name")).ToString
            ' The name parts are loaded after the layout change above, so txtLName gets its text
            ' whether it is shown narrow or wide.
            txtPrefix.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Name_Prefix")), "", dtTableAssesseeInfo.Rows(i).Item("Name_Prefix")).ToString
            txtFName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("FirstName")), "", dtTableAssesseeInfo.Rows(i).Item("FirstName")).ToString
            txtMName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("MiddleName")), "", dtTableAssesseeInfo.Rows(i).Item("MiddleName")).ToString
            txtLName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("LastName")), "", dtTableAssesseeInfo.Rows(i).Item("LastName")).ToString

            txtFatherName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Father_Name")), "", dtTableAssesseeInfo.Rows(i).Item("Father_Name")).ToString

            txtOfficeName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Office_Name")), "", dtTableAssesseeInfo.Rows(i).Item("Office_Name")).ToString
            txtGSTIN.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("GSTIN")), "", dtTableAssesseeInfo.Rows(i).Item("GSTIN")).ToString
            txtBranchName.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("BranchName")), "", dtTableAssesseeInfo.Rows(i).Item("BranchName")).ToString

            ' Category, state, ward, group and similar combos are set through Text rather than an
            ' index, so a stored value that matches no item is still shown as typed text.
            cboCategoryMain.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Category")), "", dtTableAssesseeInfo.Rows(i).Item("Category")).ToString

            txtFlat.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Address1")), "", dtTableAssesseeInfo.Rows(i).Item("Address1")).ToString
            txtPremises.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Address2")), "", dtTableAssesseeInfo.Rows(i).Item("Address2")).ToString
            txtRoad.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Address3")), "", dtTableAssesseeInfo.Rows(i).Item("Address3")).ToString
            txtArea.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Address4")), "", dtTableAssesseeInfo.Rows(i).Item("Address4")).ToString
            txtCity.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("City")), "", dtTableAssesseeInfo.Rows(i).Item("City")).ToString
            txtDistrict.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("District")), "", dtTableAssesseeInfo.Rows(i).Item("District")).ToString
            mskPIN.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("PIN")), "", dtTableAssesseeInfo.Rows(i).Item("PIN")).ToString
            cboState.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("State")), "", dtTableAssesseeInfo.Rows(i).Item("State")).ToString
            txtSTD1.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("STDCode")), "", dtTableAssesseeInfo.Rows(i).Item("STDCode")).ToString
            txtPhone1.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Phone")), "", dtTableAssesseeInfo.Rows(i).Item("Phone")).ToString
            txtSTD2.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("AltSTD")), "", dtTableAssesseeInfo.Rows(i).Item("AltSTD")).ToString
            txtPhone2.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("AltPhone")), "", dtTableAssesseeInfo.Rows(i).Item("AltPhone")).ToString

            txtMobile1.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("MobileNo")), "", dtTableAssesseeInfo.Rows(i).Item("MobileNo")).ToString
            txtMobile2.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("MobileNo2")), "", dtTableAssesseeInfo.Rows(i).Item("MobileNo2")).ToString

            txtEmail1.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("eMail")), "", dtTableAssesseeInfo.Rows(i).Item("eMail")).ToString ' 15.07.09
            txtEmail2.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Email2")), "", dtTableAssesseeInfo.Rows(i).Item("Email2")).ToString ' 28.07.09

            Dim strSex As String
            strSex = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Sex")), "", dtTableAssesseeInfo.Rows(i).Item("Sex")).ToString
            ' Three spellings are accepted for each gender, and the comparisons are exact. For
            ' example, "male" in lower case matches neither branch.
            If strSex = "0" Or strSex = "M" Or strSex = "Male" Then
                cboGender.SelectedIndex = 0 ' Male
            ElseIf strSex = "1" Or strSex = "F" Or strSex = "Female" Then
                cboGender.SelectedIndex = 1 ' Female     
            Else
                ' An unknown or empty value clears both the selection and the text, so the
                ' previous record's gender is not left showing.
                cboGender.SelectedIndex = -1
                cboGender.Text = ""
            End If

            cboWard.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Ward")), "", dtTableAssesseeInfo.Rows(i).Item("Ward")).ToString '09.04.08
            txtFAXNo.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Fax")), "", dtTableAssesseeInfo.Rows(i).Item("Fax")).ToString '09.04.08

            cboGroupMain.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Assessee_Group")), "", dtTableAssesseeInfo.Rows(i).Item("Assessee_Group")).ToString '09.04.08
            cboSubGroupMain.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("SubGroup")), "", dtTableAssesseeInfo.Rows(i).Item("SubGroup")).ToString '09.04.08

            ' Reads the column named AsdhaarNo, which is how the query result names it. Changing
            ' the spelling here would make the lookup throw.
            txtAadhaarNo.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("AsdhaarNo")), "", dtTableAssesseeInfo.Rows(i).Item("AsdhaarNo")).ToString '09.04.08
            txtFileNo.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("File_No")), "", dtTableAssesseeInfo.Rows(i).Item("File_No")).ToString '09.04.08
            txtRemark.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("Remarks")), "", dtTableAssesseeInfo.Rows(i).Item("Remarks")).ToString '09.04.08

            txtTANRegNo.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TANRegNo")), "", dtTableAssesseeInfo.Rows(i).Item("TANRegNo")).ToString '09.03.16

            ' The login IDs and passwords below are copied into their text boxes exactly as
            ' stored, using the same DBNull-to-empty rule.
            txtITEfilingPassword.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("ITEfilingPassword")), "", dtTableAssesseeInfo.Rows(i).Item("ITEfilingPassword")).ToString '09.03.16

            txtNSDLID.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("NSDLLogin")), "", dtTableAssesseeInfo.Rows(i).Item("NSDLLogin")).ToString '09.03.16
            txtNSDLPassword.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("NSDLPassword")), "", dtTableAssesseeInfo.Rows(i).Item("NSDLPassword")).ToString '09.03.16

            txtTRACESID.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TRACESLogin")), "", dtTableAssesseeInfo.Rows(i).Item("TRACESLogin")).ToString '09.03.16
            txtTRACESPassword.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TRACESPassword")), "", dtTableAssesseeInfo.Rows(i).Item("TRACESPassword")).ToString '09.03.16

            txtTDSLoginID.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TDSLogin")), "", dtTableAssesseeInfo.Rows(i).Item("TDSLogin")).ToString '09.03.16
            txtTDSPassword.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TDSPassword")), "", dtTableAssesseeInfo.Rows(i).Item("TDSPassword")).ToString '09.03.16

            txtTaxPayerID.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TaxPayerID")), "", dtTableAssesseeInfo.Rows(i).Item("TaxPayerID")).ToString '09.03.16
            txtTaxPayerPassword.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("TaxPayerPassword")), "", dtTableAssesseeInfo.Rows(i).Item("TaxPayerPassword")).ToString '09.03.16


            ' This column is read only when the result contains it, so a table without the column
            ' does not throw here. In that case the box keeps its earlier text. There is no DBNull
            ' check, but DBNull.ToString returns an empty string, so a null value still ends up as
            ' "".
            If dtTableAssesseeInfo.Columns.Contains("DeductorEfilingOtherFormPassword") Then
                txtDeductorEfilingOtherFormPassword.Text = dtTableAssesseeInfo.Rows(i).Item("DeductorEfilingOtherFormPassword").ToString
            End If
            ' txtITDPwd is copied before the fallback below, so it gets the stored other-form
            ' password, or "" when that is empty, and never the moved TDS password.
            txtITDPwd.Text = txtDeductorEfilingOtherFormPassword.Text
            ' When no other-form password is present, the TDS password moves into that box and the
            ' TDS box is cleared. For example, an empty column and a TDS password of X end with X
            ' in txtDeductorEfilingOtherFormPassword, "" in txtTDSPassword and "" in txtITDPwd.
            If txtDeductorEfilingOtherFormPassword.Text = "" Then
                txtDeductorEfilingOtherFormPassword.Text = txtTDSPassword.Text
                txtTDSPassword.Text = ""
            End If

            cboDeductorType.Text = IIf(IsDBNull(dtTableAssesseeInfo.Rows(i).Item("DeductorType")), "", dtTableAssesseeInfo.Rows(i).Item("DeductorType")).ToString

        End If
        ' This block runs whether or not an assessee row was found, so the authority fields can be
        ' filled even when the assessee fields were left as they were.
        If dtTableTDSAuthority.Rows.Count > 0 Then

            txtPRNAme.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRName")), "", dtTableTDSAuthority.Rows(i).Item("PRName")).ToString
            txtPRFatherName.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRFatherName")), "", dtTableTDSAuthority.Rows(i).Item("PRFatherName")).ToString '13.12.10
            ' Unlike the assessee dates, a missing or unparseable value here resets the box to the
            ' blank mask instead of keeping old text. CDate is applied to the stored value itself
            ' rather than to its text.
            If IsDate(IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRDOB")), "", dtTableTDSAuthority.Rows(i).Item("PRDOB")).ToString) Then
                mskPRDOB.Text = CDate(IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRDOB")), "", dtTableTDSAuthority.Rows(i).Item("PRDOB"))).ToString("dd/MM/yyyy")
            Else
                mskPRDOB.Text = "__/__/____"
            End If
            txtPRPAN.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRPAN")), "", dtTableTDSAuthority.Rows(i).Item("PRPAN")).ToString '13.12.10
            txtPRDesignation.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRDesignation")), "", dtTableTDSAuthority.Rows(i).Item("PRDesignation")).ToString

            txtPRMobileNo.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRMobileNo")), "", dtTableTDSAuthority.Rows(i).Item("PRMobileNo")).ToString '18.01.10
            txtPRFlat.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRFlat")), "", dtTableTDSAuthority.Rows(i).Item("PRFlat")).ToString
            txtPRPremises.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRPremises")), "", dtTableTDSAuthority.Rows(i).Item("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRRoad")), "", dtTableTDSAuthority.Rows(i).Item("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRArea")), "", dtTableTDSAuthority.Rows(i).Item("PRArea")).ToString
            txtPRCity.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRCity")), "", dtTableTDSAuthority.Rows(i).Item("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRPin")), "", dtTableTDSAuthority.Rows(i).Item("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRState")), "", dtTableTDSAuthority.Rows(i).Item("PRState")).ToString
            txtPRStd.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRSTD")), "", dtTableTDSAuthority.Rows(i).Item("PRSTD")).ToString
            txtPRPhone.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRPhone")), "", dtTableTDSAuthority.Rows(i).Item("PRPhone")).ToString

            txtPRAltStd.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRALTSTD")), "", dtTableTDSAuthority.Rows(i).Item("PRALTSTD")).ToString
            txtPRAltPhone.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRAltPhone")), "", dtTableTDSAuthority.Rows(i).Item("PRAltPhone")).ToString

            txtPREmail1.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PREmailID")), "", dtTableTDSAuthority.Rows(i).Item("PREmailID")).ToString ' 14.07.09
            txtPREmail2.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PRAltEmail")), "", dtTableTDSAuthority.Rows(i).Item("PRAltEmail")).ToString ' 14.07.09

            ' The PAO and DDO codes, registration numbers, ministry and CIT fields follow the same
            ' DBNull-to-empty rule. The ministry and state-name combos take the stored value as
            ' Text.
            txtPAOCode.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PAOCode")), "", dtTableTDSAuthority.Rows(i).Item("PAOCode")).ToString '-- 20.02.2024
            txtDDOCode.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("DDOCode")), "", dtTableTDSAuthority.Rows(i).Item("DDOCode")).ToString '-- 20.02.2024
            txtPAORegNo.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("PAORegistrationNumber")), "", dtTableTDSAuthority.Rows(i).Item("PAORegistrationNumber")).ToString '-- 20.02.2024
            txtDDORegNo.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("DDORegistrationNumber")), "", dtTableTDSAuthority.Rows(i).Item("DDORegistrationNumber")).ToString '-- 20.02.2024
            txtAIN.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("AccountOfficerIDNo")), "", dtTableTDSAuthority.Rows(i).Item("AccountOfficerIDNo")).ToString '-- 20.02.2024
            cboMinistryType.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("MinistryType")), "", dtTableTDSAuthority.Rows(i).Item("MinistryType")).ToString '-- 20.02.2024
            cboMinistryName.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("MinistryCode")), "", dtTableTDSAuthority.Rows(i).Item("MinistryCode")).ToString '-- 20.02.2024
            txtOtherName.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("MinistryOtherName")), "", dtTableTDSAuthority.Rows(i).Item("MinistryOtherName")).ToString '-- 20.02.2024
            cboStateName.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("StateName")), "", dtTableTDSAuthority.Rows(i).Item("StateName")).ToString '-- 20.02.2024

            txtCITAddress.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("CITAddress")), "", dtTableTDSAuthority.Rows(i).Item("CITAddress")).ToString '-- 20.02.2024
            txtCITCity.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("CitCity")), "", dtTableTDSAuthority.Rows(i).Item("CitCity")).ToString '-- 20.02.2024
            txtCITPincode.Text = IIf(IsDBNull(dtTableTDSAuthority.Rows(i).Item("CITPin")), "", dtTableTDSAuthority.Rows(i).Item("CITPin")).ToString  '-- 20.02.2024

        End If
        ' Both tables are disposed only after every value has been copied into the controls as a
        ' string, so nothing on the form still refers to them.
        dtTableAssesseeInfo.Dispose()
        dtTableTDSAuthority.Dispose()

    End Sub

End Class
