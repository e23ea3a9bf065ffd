' Fills the assessee detail controls on frmAssesseeIndex from the database for whichever row is
' selected in lstList. LoadAssesseeInfo reads the assessee number from the selected list item and
' uses it to query two tables through Connect.GetTable: TDS_AssesseeInfo for the main record and
' TDS_TDSAuthority for the responsible-person and government-office details. Each column's value
' is copied into its matching text box, masked box or combo. The status value also decides whether
' the father-name and Aadhaar fields are shown. Any runtime error is routed to one handler that
' reports it and leaves the method, so the controls after the failing line keep their earlier
' contents.
Imports System.Security.Cryptography
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only the first row of each result table is read, and nothing is cleared first. A control
    ''' whose column holds DBNull is set to an empty string, but when TDS_AssesseeInfo returns no
    ''' row, every assessee control keeps the values of the previously shown assessee.
    ''' </summary>
    Private Sub LoadAssesseeInfo()
        ' Unstructured error handling covers the whole body, so a missing column or failed
        ' conversion on any line jumps straight to Err_Handler and skips every later assignment.
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim i As Integer
        Dim tblInfo As DataTable
        Dim tblTDSA As DataTable
        Dim itm As ListViewItem
        ' With no selection there is no assessee number to query, so the method returns before
        ' touching any control.
        If lstList.SelectedItems.Count = 0 Then Exit Sub
        itm = lstList.SelectedItems(0)
        ' The third column of the list item holds the assessee number. Val turns it into a number
        ' and stops at the first non-numeric character, so "123abc" gives 123 and an empty cell
        ' gives 0.
        strSQL = "Select * From TDS_AssesseeInfo Where AssesseeNo =" & Val(itm.SubItems(2).Text.ToString)
        tblInfo = Connect.GetTable(strSQL)
        ' The same assessee number keys the authority table, so both result sets describe one
        ' assessee.
        strSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(itm.SubItems(2).Text.ToString)
        tblTDSA = Connect.GetTable(strSQL)
        ' Only the second result is checked for Nothing before use. The assessee table result is
        ' used directly below.
        If IsNothing(tblTDSA) Then Exit Sub
        ' i stays 0 for the whole method, so every read below takes row 0 of its table.
        i = 0
        If tblInfo.Rows.Count > 0 Then
            ' The IsDBNull test in IIf turns a database null into an empty string before ToString.
            ' The same pattern repeats for every column below.
            txtPAN.Text = IIf(IsDBNull(tblInfo.Rows(i)("PAN")), "", tblInfo.Rows(i)("PAN")).ToString
            txtTAN.Text = IIf(IsDBNull(tblInfo.Rows(i)("TAN")), "", tblInfo.Rows(i)("TAN")).ToString
            ' A non-empty TAN that GalreRen_TDS.CheckTAN rejects turns the box light pink. An
            ' empty TAN or one that passes resets the background to the normal colour, so a
            ' warning from a previously loaded record does not carry over.
            If GalreRen_TDS.CheckTAN(txtTAN.Text) = False And txtTAN.Text <> "" Then txtTAN.BackColor = Color.LightPink Else txtTAN.BackColor = Color.FromArgb(242, 236, 255)
            ' The stored date is reformatted only when IsDate accepts its text, so a date of 5
            ' March 1990 shows as "05/03/1990". A null or unparsable value leaves the mask
            ' unchanged.
            If IsDate(IIf(IsDBNull(tblInfo.Rows(i)("Date_of_Birth")), "", tblInfo.Rows(i)("Date_of_Birth")).ToString) Then mskDOB.Text = CDate(IIf(IsDBNull(tblInfo.Rows(i)("Date_of_Birth")), "", tblInfo.Rows(i)("Date_of_Birth")).ToString).ToString("dd/MM/yyyy")
            ' Stored codes "0" to "12" select the combo item at the same index, so code "3"
            ' selects item 3.
            Select Case IIf(IsDBNull(tblInfo.Rows(i)("Status")), "", tblInfo.Rows(i)("Status")).ToString
                Case "0" : cboStatus.SelectedIndex = 0
                Case "1" : cboStatus.SelectedIndex = 1
                Case "2" : cboStatus.SelectedIndex = 2
                Case "3" : cboStatus.SelectedIndex = 3
                Case "4" : cboStatus.SelectedIndex = 4
                Case "5" : cboStatus.SelectedIndex = 5
                Case "6" : cboStatus.SelectedIndex = 6
                Case "7" : cboStatus.SelectedIndex = 7
                Case "8" : cboStatus.SelectedIndex = 8
                Case "9" : cboStatus.SelectedIndex = 9
                Case "10" : cboStatus.SelectedIndex = 10
                Case "11" : cboStatus.SelectedIndex = 11
                Case "12" : cboStatus.SelectedIndex = 12
                ' Any other stored value, such as free text, is put into the combo's text instead
                ' of selecting an item.
                Case Else : cboStatus.Text = IIf(IsDBNull(tblInfo.Rows(i)("Status")), "", tblInfo.Rows(i)("Status")).ToString
            End Select
            ' Index 0 narrows the last-name box to x=472 with width 195 so that the father-name
            ' and Aadhaar fields fit beside it. Any other status hides those fields and stretches
            ' the last-name box from x=149 to width 516. For example, status "3" takes the Else
            ' branch.
            If cboStatus.SelectedIndex = 0 Then
                txtLName.Location = New Point(472, 65)
                txtLName.Width = 195
                lblFatherName.Visible = True
                txtFatherName.Visible = True
                lblAadhaar.Visible = True
                txtAadhaarNo.Visible = True
            Else
                ' BringToFront keeps the widened box drawn above the now-hidden controls it
                ' overlaps.
                txtLName.BringToFront()
                txtLName.Location = New Point(149, 65)
                txtLName.Width = 516
                lblFatherName.Visible = False
                txtFatherName.Visible = False
                lblAadhaar.Visible = False
                txtAadhaarNo.Visible = False
            End If
            ' Residential status follows the same scheme as Status, with only codes "0" to "2"
            ' mapped to combo indexes.
            Select Case IIf(IsDBNull(tblInfo.Rows(i)("Residential_Status")), "", tblInfo.Rows(i)("Residential_Status")).ToString
                Case "0" : cboResStatus.SelectedIndex = 0
                Case "1" : cboResStatus.SelectedIndex = 1
                Case "2" : cboResStatus.SelectedIndex = 2
                Case Else : cboResStatus.Text = IIf(IsDBNull(tblInfo.Rows(i)("Residential_Status")), "", tblInfo.Rows(i)("Residential_Status")).ToString
            End Select
            lblOldAssesseeNo.Text = IIf(IsDBNull(tblInfo.Rows(i)("OldAssesseeNo")), "", tblInfo.Rows(i)("OldAssesseeNo")).ToString
            ' The full assessee name is stored in the form-level strAssesseeName rather than shown
            ' in a control.
            strAssesseeName = IIf(IsDBNull(tblInfo.Rows(i)("Assessee_Name")), "", tblInfo.Rows(i)("Assessee_Name")).ToString
            txtPrefix.Text = IIf(IsDBNull(tblInfo.Rows(i)("Name_Prefix")), "", tblInfo.Rows(i)("Name_Prefix")).ToString
            txtFName.Text = IIf(IsDBNull(tblInfo.Rows(i)("FirstName")), "", tblInfo.Rows(i)("FirstName")).ToString
            txtMName.Text = IIf(IsDBNull(tblInfo.Rows(i)("MiddleName")), "", tblInfo.Rows(i)("MiddleName")).ToString
            txtLName.Text = IIf(IsDBNull(tblInfo.Rows(i)("LastName")), "", tblInfo.Rows(i)("LastName")).ToString
            txtFatherName.Text = IIf(IsDBNull(tblInfo.Rows(i)("Father_Name")), "", tblInfo.Rows(i)("Father_Name")).ToString
            txtOfficeName.Text = IIf(IsDBNull(tblInfo.Rows(i)("Office_Name")), "", tblInfo.Rows(i)("Office_Name")).ToString
            txtGSTIN.Text = IIf(IsDBNull(tblInfo.Rows(i)("GSTIN")), "", tblInfo.Rows(i)("GSTIN")).ToString
            txtBranchName.Text = IIf(IsDBNull(tblInfo.Rows(i)("BranchName")), "", tblInfo.Rows(i)("BranchName")).ToString
            cboCategoryMain.Text = IIf(IsDBNull(tblInfo.Rows(i)("Category")), "", tblInfo.Rows(i)("Category")).ToString
            txtFlat.Text = IIf(IsDBNull(tblInfo.Rows(i)("Address1")), "", tblInfo.Rows(i)("Address1")).ToString
            txtPremises.Text = IIf(IsDBNull(tblInfo.Rows(i)("Address2")), "", tblInfo.Rows(i)("Address2")).ToString
            txtRoad.Text = IIf(IsDBNull(tblInfo.Rows(i)("Address3")), "", tblInfo.Rows(i)("Address3")).ToString
            txtArea.Text = IIf(IsDBNull(tblInfo.Rows(i)("Address4")), "", tblInfo.Rows(i)("Address4")).ToString
            txtCity.Text = IIf(IsDBNull(tblInfo.Rows(i)("City")), "", tblInfo.Rows(i)("City")).ToString
            txtDistrict.Text = IIf(IsDBNull(tblInfo.Rows(i)("District")), "", tblInfo.Rows(i)("District")).ToString
            mskPIN.Text = IIf(IsDBNull(tblInfo.Rows(i)("PIN")), "", tblInfo.Rows(i)("PIN")).ToString
            cboState.Text = IIf(IsDBNull(tblInfo.Rows(i)("State")), "", tblInfo.Rows(i)("State")).ToString
            txtSTD1.Text = IIf(IsDBNull(tblInfo.Rows(i)("STDCode")), "", tblInfo.Rows(i)("STDCode")).ToString
            txtPhone1.Text = IIf(IsDBNull(tblInfo.Rows(i)("Phone")), "", tblInfo.Rows(i)("Phone")).ToString
            txtSTD2.Text = IIf(IsDBNull(tblInfo.Rows(i)("AltSTD")), "", tblInfo.Rows(i)("AltSTD")).ToString
            txtPhone2.Text = IIf(IsDBNull(tblInfo.Rows(i)("AltPhone")), "", tblInfo.Rows(i)("AltPhone")).ToString
            txtMobile1.Text = IIf(IsDBNull(tblInfo.Rows(i)("MobileNo")), "", tblInfo.Rows(i)("MobileNo")).ToString
            txtMobile2.Text = IIf(IsDBNull(tblInfo.Rows(i)("MobileNo2")), "", tblInfo.Rows(i)("MobileNo2")).ToString
            txtEmail1.Text = IIf(IsDBNull(tblInfo.Rows(i)("eMail")), "", tblInfo.Rows(i)("eMail")).ToString
            txtEmail2.Text = IIf(IsDBNull(tblInfo.Rows(i)("Email2")), "", tblInfo.Rows(i)("Email2")).ToString
            ' Gender accepts a numeric code, a letter or the full word. "0", "M" and "Male" all
            ' select item 0.
            Select Case IIf(IsDBNull(tblInfo.Rows(i)("Sex")), "", tblInfo.Rows(i)("Sex")).ToString
                Case "0", "M", "Male" : cboGender.SelectedIndex = 0
                Case "1", "F", "Female" : cboGender.SelectedIndex = 1
                ' An unrecognised or empty value clears both the selection and the text, so the
                ' previous assessee's gender is not left showing.
                Case Else : cboGender.SelectedIndex = -1 : cboGender.Text = ""
            End Select
            cboWard.Text = IIf(IsDBNull(tblInfo.Rows(i)("Ward")), "", tblInfo.Rows(i)("Ward")).ToString
            txtFAXNo.Text = IIf(IsDBNull(tblInfo.Rows(i)("Fax")), "", tblInfo.Rows(i)("Fax")).ToString
            cboGroupMain.Text = IIf(IsDBNull(tblInfo.Rows(i)("Assessee_Group")), "", tblInfo.Rows(i)("Assessee_Group")).ToString
            cboSubGroupMain.Text = IIf(IsDBNull(tblInfo.Rows(i)("SubGroup")), "", tblInfo.Rows(i)("SubGroup")).ToString
            ' The column name is spelled "AsdhaarNo" in the table, and it must match exactly or
            ' the lookup fails into the error handler.
            txtAadhaarNo.Text = IIf(IsDBNull(tblInfo.Rows(i)("AsdhaarNo")), "", tblInfo.Rows(i)("AsdhaarNo")).ToString
            txtFileNo.Text = IIf(IsDBNull(tblInfo.Rows(i)("File_No")), "", tblInfo.Rows(i)("File_No")).ToString
            txtRemark.Text = IIf(IsDBNull(tblInfo.Rows(i)("Remarks")), "", tblInfo.Rows(i)("Remarks")).ToString
            txtTANRegNo.Text = IIf(IsDBNull(tblInfo.Rows(i)("TANRegNo")), "", tblInfo.Rows(i)("TANRegNo")).ToString
            txtITEfilingPassword.Text = IIf(IsDBNull(tblInfo.Rows(i)("ITEfilingPassword")), "", tblInfo.Rows(i)("ITEfilingPassword")).ToString
            txtNSDLID.Text = IIf(IsDBNull(tblInfo.Rows(i)("NSDLLogin")), "", tblInfo.Rows(i)("NSDLLogin")).ToString
            txtNSDLPassword.Text = IIf(IsDBNull(tblInfo.Rows(i)("NSDLPassword")), "", tblInfo.Rows(i)("NSDLPassword")).ToString
            txtTRACESID.Text = IIf(IsDBNull(tblInfo.Rows(i)("TRACESLogin")), "", tblInfo.Rows(i)("TRACESLogin")).ToString
            txtTracesTANID.Text = IIf(IsDBNull(tblInfo.Rows(i)("TAN")), "", tblInfo.Rows(i)("TAN")).ToString
            txtTRACESPassword.Text = IIf(IsDBNull(tblInfo.Rows(i)("TRACESPassword")), "", tblInfo.Rows(i)("TRACESPassword")).ToString
            txtTDSLoginID.Text = IIf(IsDBNull(tblInfo.Rows(i)("TDSLogin")), "", tblInfo.Rows(i)("TDSLogin")).ToString
            txtTDSPassword.Text = IIf(IsDBNull(tblInfo.Rows(i)("TDSPassword")), "", tblInfo.Rows(i)("TDSPassword")).ToString
            txtTaxPayerID.Text = IIf(IsDBNull(tblInfo.Rows(i)("TaxPayerID")), "", tblInfo.Rows(i)("TaxPayerID")).ToString
            txtTaxPayerPassword.Text = IIf(IsDBNull(tblInfo.Rows(i)("TaxPayerPassword")), "", tblInfo.Rows(i)("TaxPayerPassword")).ToString
            ' The TRACES TAN box is set again from the TAN box, so it shows the same value as the
            ' TAN field loaded above.
            txtTracesTANID.Text = txtTAN.Text
            ' The column is checked first because indexing a column the table lacks throws, and
            ' the error handler would then abandon the rest of the load.
            If tblInfo.Columns.Contains("DeductorEfilingOtherFormPassword") Then txtDeductorEfilingOtherFormPassword.Text = tblInfo.Rows(i)("DeductorEfilingOtherFormPassword").ToString
            ' When the other-form password comes back empty, the TDS password value is moved into
            ' it and the TDS password box is cleared.
            If txtDeductorEfilingOtherFormPassword.Text = "" Then txtDeductorEfilingOtherFormPassword.Text = txtTDSPassword.Text : txtTDSPassword.Text = ""
            cboDeductorType.Text = IIf(IsDBNull(tblInfo.Rows(i)("DeductorType")), "", tblInfo.Rows(i)("DeductorType")).ToString
        End If
        ' The authority table is read independently of the assessee table, so it still fills its
        ' controls when the assessee row is absent.
        If tblTDSA.Rows.Count > 0 Then
            txtPRNAme.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRName")), "", tblTDSA.Rows(i)("PRName")).ToString
            txtPRFatherName.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRFatherName")), "", tblTDSA.Rows(i)("PRFatherName")).ToString
            ' A valid date is shown as dd/MM/yyyy. Otherwise the mask is set to its blank
            ' underscore pattern, so no stale date from another assessee remains.
            If IsDate(IIf(IsDBNull(tblTDSA.Rows(i)("PRDOB")), "", tblTDSA.Rows(i)("PRDOB")).ToString) Then
                mskPRDOB.Text = CDate(IIf(IsDBNull(tblTDSA.Rows(i)("PRDOB")), "", tblTDSA.Rows(i)("PRDOB"))).ToString("dd/MM/yyyy")
            Else
                mskPRDOB.Text = "__/__/____"
            End If
            txtPRPAN.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRPAN")), "", tblTDSA.Rows(i)("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRDesignation")), "", tblTDSA.Rows(i)("PRDesignation")).ToString
            txtPRMobileNo.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRMobileNo")), "", tblTDSA.Rows(i)("PRMobileNo")).ToString
            txtPRFlat.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRFlat")), "", tblTDSA.Rows(i)("PRFlat")).ToString
            txtPRPremises.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRPremises")), "", tblTDSA.Rows(i)("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRRoad")), "", tblTDSA.Rows(i)("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRArea")), "", tblTDSA.Rows(i)("PRArea")).ToString
            txtPRCity.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRCity")), "", tblTDSA.Rows(i)("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRPin")), "", tblTDSA.Rows(i)("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRState")), "", tblTDSA.Rows(i)("PRState")).ToString
            txtPRStd.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRSTD")), "", tblTDSA.Rows(i)("PRSTD")).ToString
            txtPRPhone.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRPhone")), "", tblTDSA.Rows(i)("PRPhone")).ToString
            txtPRAltStd.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRALTSTD")), "", tblTDSA.Rows(i)("PRALTSTD")).ToString
            txtPRAltPhone.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRAltPhone")), "", tblTDSA.Rows(i)("PRAltPhone")).ToString
            txtPREmail1.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PREmailID")), "", tblTDSA.Rows(i)("PREmailID")).ToString
            txtPREmail2.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PRAltEmail")), "", tblTDSA.Rows(i)("PRAltEmail")).ToString
            txtPAOCode.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PAOCode")), "", tblTDSA.Rows(i)("PAOCode")).ToString
            txtDDOCode.Text = IIf(IsDBNull(tblTDSA.Rows(i)("DDOCode")), "", tblTDSA.Rows(i)("DDOCode")).ToString
            txtPAORegNo.Text = IIf(IsDBNull(tblTDSA.Rows(i)("PAORegistrationNumber")), "", tblTDSA.Rows(i)("PAORegistrationNumber")).ToString
            txtDDORegNo.Text = IIf(IsDBNull(tblTDSA.Rows(i)("DDORegistrationNumber")), "", tblTDSA.Rows(i)("DDORegistrationNumber")).ToString
            txtAIN.Text = IIf(IsDBNull(tblTDSA.Rows(i)("AccountOfficerIDNo")), "", tblTDSA.Rows(i)("AccountOfficerIDNo")).ToString
            cboMinistryType.Text = IIf(IsDBNull(tblTDSA.Rows(i)("MinistryType")), "", tblTDSA.Rows(i)("MinistryType")).ToString
            cboMinistryName.Text = IIf(IsDBNull(tblTDSA.Rows(i)("MinistryCode")), "", tblTDSA.Rows(i)("MinistryCode")).ToString
            txtOtherName.Text = IIf(IsDBNull(tblTDSA.Rows(i)("MinistryOtherName")), "", tblTDSA.Rows(i)("MinistryOtherName")).ToString
            cboStateName.Text = IIf(IsDBNull(tblTDSA.Rows(i)("StateName")), "", tblTDSA.Rows(i)("StateName")).ToString
            txtCITAddress.Text = IIf(IsDBNull(tblTDSA.Rows(i)("CITAddress")), "", tblTDSA.Rows(i)("CITAddress")).ToString
            txtCITCity.Text = IIf(IsDBNull(tblTDSA.Rows(i)("CitCity")), "", tblTDSA.Rows(i)("CitCity")).ToString
            txtCITPincode.Text = IIf(IsDBNull(tblTDSA.Rows(i)("CITPin")), "", tblTDSA.Rows(i)("CITPin")).ToString
        End If
        ' Both tables are disposed only on the normal path. An error jumps past these lines to the
        ' handler.
        tblInfo.Dispose()
        tblTDSA.Dispose()
Err_Exit:
        Exit Sub
' The message names the form and method together with Err.Description to locate the failure.
Err_Handler:
        MsgBox("Error at frmAssesseeIndex : " & "LoadAssesseeInfo" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at Err_Exit, so the method returns normally
        ' to its caller instead of raising the error.
        Resume Err_Exit
    End Sub


End Class
