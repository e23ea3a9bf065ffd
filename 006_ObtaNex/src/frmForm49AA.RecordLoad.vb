' Fills the Form 49AA entry screen from one stored record. It reads the TDS_Form49AA row keyed by
' the number in lblID and copies each column into its control. Free-text columns always overwrite
' their text boxes, with NULL becoming an empty string. Option columns tick a box only when they
' hold one of the recognised strings, and list columns either select a value or are cleared. The
' individual/non-individual section depends on the Status column having been applied earlier in
' the same pass, and any runtime error stops the load with a message, leaving the controls filled
' so far in place.
#Region "Impors"
Imports MySql.Data.MySqlClient
Imports RestSharp
Imports Newtonsoft.Json
#End Region

Partial Public Class frmForm49AA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the record whose ID is in lblID and pushes every column into its control in a fixed
    ''' top-to-bottom order. It returns nothing and reports no success, so callers can only tell
    ''' that a load happened by the controls changing. Every Item("...") name must exist in the
    ''' result set; a missing column raises an error that ends the load at that point.
    ''' </summary>
    Private Sub LoadForm49AA()
        ' Unstructured handler: any runtime error below, whether from the query or from a single
        ' column read, jumps to PROC_ERR. Controls assigned before the failing line keep their new
        ' values and those after it keep whatever they showed before the call.
        On Error GoTo PROC_ERR

        Dim tblForm49AA As New DataTable
        Dim strsql As String
        ' Called before the query text is built and run; anything it raises also ends up in
        ' PROC_ERR.
        CheckDatabaseConnection()

        ' Val reads only the leading number of the label, so "57" gives "Where ID = 57", "12a"
        ' gives "Where ID = 12", and a blank or non-numeric label gives "Where ID = 0".
        strsql = "Select * From TDS_Form49AA Where ID = " & Val(lblID.Text) & ""
        ' Select * returns every column, and the reads below pick them out by name rather than by
        ' position.
        tblForm49AA = GetTable(strsql)

        ' With no matching row, nothing on the form changes and no message is shown. If several
        ' rows came back, only the first is used.
        If tblForm49AA.Rows.Count > 0 Then

            ' IIf evaluates both arguments before choosing, which is harmless here because reading
            ' a DBNull cell does not throw. The Object result is converted to String on
            ' assignment, so a NULL still clears the text box rather than leaving its old text.
            txtAreaCode.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("AreaCode")), "", tblForm49AA.Rows(0).Item("AreaCode"))
            txtAOType.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("AOType")), "", tblForm49AA.Rows(0).Item("AOType"))
            txtRangeCode.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RangeCode")), "", tblForm49AA.Rows(0).Item("RangeCode"))
            txtAONo.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("AONo")), "", tblForm49AA.Rows(0).Item("AONo"))

            ' Only an exact match with one of these four strings checks a box. Other values and
            ' NULL check nothing. This code clears no box; the pick clears the form before it
            ' loads.
            If IsDBNull(tblForm49AA.Rows(0).Item("NamePrefix")) = False Then
                If tblForm49AA.Rows(0).Item("NamePrefix") = "Shri" Then
                    chkPrefix1.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("NamePrefix") = "Smt." Then
                    chkPrefix2.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("NamePrefix") = "Kumari" Then
                    chkPrefix3.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("NamePrefix") = "M/s" Then
                    chkPrefix4.Checked = True
                End If
            End If

            txtLastName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("LastName")), "", tblForm49AA.Rows(0).Item("LastName"))
            txtFirstName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("FirstName")), "", tblForm49AA.Rows(0).Item("FirstName"))
            txtMiddleName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("MiddleName")), "", tblForm49AA.Rows(0).Item("MiddleName"))
            txtAbbreviation.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("CardName")), "", tblForm49AA.Rows(0).Item("CardName"))

            ' Only "Yes" and "No" tick a box, and neither branch unticks the opposite one.
            If IsDBNull(tblForm49AA.Rows(0).Item("OthName")) = False Then
                If tblForm49AA.Rows(0).Item("OthName") = "Yes" Then
                    chkOtherNameYes.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("OthName") = "No" Then
                    chkOtherNameNo.Checked = True
                End If
            End If

            ' Same four prefix strings as the applicant's own name, applied to a separate set of
            ' boxes.
            If IsDBNull(tblForm49AA.Rows(0).Item("OthNamePrefix")) = False Then
                If tblForm49AA.Rows(0).Item("OthNamePrefix") = "Shri" Then
                    chkOtherPrefix1.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("OthNamePrefix") = "Smt." Then
                    chkOtherPrefix2.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("OthNamePrefix") = "Kumari" Then
                    chkOtherPrefix3.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("OthNamePrefix") = "M/s" Then
                    chkOtherPrefix4.Checked = True
                End If
            End If

            txtOthLastName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OthLastName")), "", tblForm49AA.Rows(0).Item("OthLastName"))
            txtOthFirstName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OthFirstName")), "", tblForm49AA.Rows(0).Item("OthFirstName"))
            txtOthMiddleName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OthMiddleName")), "", tblForm49AA.Rows(0).Item("OthMiddleName"))

            ' Only "Male" or "Female" tick a box; any other value leaves both boxes as they were.
            If IsDBNull(tblForm49AA.Rows(0).Item("Sex")) = False Then
                If tblForm49AA.Rows(0).Item("Sex") = "Male" Then
                    chkSexMale.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Sex") = "Female" Then
                    chkSexFemale.Checked = True
                End If
            End If

            ' The value is converted to text implicitly, so a Date-typed column arrives formatted
            ' by the current culture rather than in a fixed layout.
            mskDOB.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("DOB")), "", tblForm49AA.Rows(0).Item("DOB"))

            txtFatherLastName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("FatherLastName")), "", tblForm49AA.Rows(0).Item("FatherLastName"))
            txtFatherFirstName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("FatherFirstName")), "", tblForm49AA.Rows(0).Item("FatherFirstName"))
            txtFatherMiddleName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("FatherMiddleName")), "", tblForm49AA.Rows(0).Item("FatherMiddleName"))
            txtMotherLastName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("MotherLastName")), "", tblForm49AA.Rows(0).Item("MotherLastName"))
            txtMotherFirstName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("MotherFirstName")), "", tblForm49AA.Rows(0).Item("MotherFirstName"))
            txtMotherMiddleName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("MotherMiddleName")), "", tblForm49AA.Rows(0).Item("MotherMiddleName"))

            ' Matches the full strings, apostrophe included; "Father" alone would tick neither
            ' box.
            If IsDBNull(tblForm49AA.Rows(0).Item("PrintFatherMother")) = False Then
                If tblForm49AA.Rows(0).Item("PrintFatherMother") = "Father's Name" Then
                    chkFathersName.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("PrintFatherMother") = "Mother's Name" Then
                    chkMothersName.Checked = True
                End If

            End If

            txtResFlat.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResFlat")), "", tblForm49AA.Rows(0).Item("ResFlat"))
            txtResPremises.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResPremises")), "", tblForm49AA.Rows(0).Item("ResPremises"))
            txtResTaluka.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResTaluka")), "", tblForm49AA.Rows(0).Item("ResTaluka"))
            txtResDist.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResDist")), "", tblForm49AA.Rows(0).Item("ResDist"))
            ' The stored state is applied only when its text is already one of the combo's items;
            ' NULL is tested as an empty string. An unknown state leaves the combo showing what it
            ' had before. The same guard is used for both countries, the office state, the
            ' citizenship country and the representative's state.
            If cboResState.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResState")), "", tblForm49AA.Rows(0).Item("ResState")).ToString) = True Then
                cboResState.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResState")), "", tblForm49AA.Rows(0).Item("ResState"))
            End If

            txtResPIN.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResPIN")), "", tblForm49AA.Rows(0).Item("ResPIN"))
            txtResPO.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResPO")), "", tblForm49AA.Rows(0).Item("ResPO"))

            If cboResCountryName.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResCountry")), "", tblForm49AA.Rows(0).Item("ResCountry")).ToString) = True Then
                cboResCountryName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ResCountry")), "", tblForm49AA.Rows(0).Item("ResCountry"))
            End If

            ' Office details mirror the residence block, reading the Off-prefixed columns.
            txtOfficeName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffName")), "", tblForm49AA.Rows(0).Item("OffName"))
            txtOffFlat.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffFlat")), "", tblForm49AA.Rows(0).Item("OffFlat"))
            txtOffPremises.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffPremises")), "", tblForm49AA.Rows(0).Item("OffPremises"))
            txtOffTaluka.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffTaluka")), "", tblForm49AA.Rows(0).Item("OffTaluka"))
            txtOffDist.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffDist")), "", tblForm49AA.Rows(0).Item("OffDist"))
            If cboOffState.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffState")), "", tblForm49AA.Rows(0).Item("OffState")).ToString) = True Then
                cboOffState.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffState")), "", tblForm49AA.Rows(0).Item("OffState"))
            End If
            txtOffPIN.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffPIN")), "", tblForm49AA.Rows(0).Item("OffPIN"))
            txtOffPO.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffPO")), "", tblForm49AA.Rows(0).Item("OffPO"))
            If cboOfficeCountryName.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffCountry")), "", tblForm49AA.Rows(0).Item("OffCountry")).ToString) = True Then
                cboOfficeCountryName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("OffCountry")), "", tblForm49AA.Rows(0).Item("OffCountry"))
            End If

            ' "Resident" selects the first option and "Office" the second; any other value selects
            ' neither.
            If IsDBNull(tblForm49AA.Rows(0).Item("CommAddr")) = False Then
                If tblForm49AA.Rows(0).Item("CommAddr") = "Resident" Then
                    optCommAddr1.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("CommAddr") = "Office" Then
                    optCommAddr2.Checked = True
                End If
            End If

            txtCountryCode.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("CountryCode")), "", tblForm49AA.Rows(0).Item("CountryCode"))
            txtSTDCode.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("STDCode")), "", tblForm49AA.Rows(0).Item("STDCode"))
            txtPhone.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("TelNo")), "", tblForm49AA.Rows(0).Item("TelNo"))
            txtEmail.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("EmailID")), "", tblForm49AA.Rows(0).Item("EmailID"))

            ' Eleven exact strings, each ticking one box, matched as spelled in the code, so
            ' "Truts" is the value that ticks chkTrusts. Whatever is ticked here decides which
            ' branch the individual/non-individual section takes further down.
            If IsDBNull(tblForm49AA.Rows(0).Item("Status")) = False Then
                If tblForm49AA.Rows(0).Item("Status") = "Individual" Then
                    chkIndividual.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Hindu Undivided Family" Then
                    chkHUF.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Company" Then
                    chkCompany.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Partnership Firm" Then
                    chkPartnershipFirm.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Association of Person" Then
                    chkAOP.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Limited Liability Partnership" Then
                    chkLtdPartnership.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Body of Individuals" Then
                    chkBOI.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Local Authority" Then
                    chkLocalAuthority.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Artificial Juridicial Person" Then
                    chkAJP.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Government" Then
                    chkGovernment.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("Status") = "Truts" Then
                    chkTrusts.Checked = True
                End If
            End If

            txtRegNo.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RegNumber")), "", tblForm49AA.Rows(0).Item("RegNumber"))

            If cboCitizenshipCountry.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("CitizenshipCountry")), "", tblForm49AA.Rows(0).Item("CitizenshipCountry")).ToString) = True Then
                cboCitizenshipCountry.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("CitizenshipCountry")), "", tblForm49AA.Rows(0).Item("CitizenshipCountry"))
            End If

            txtISDCode.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ISDCode")), "", tblForm49AA.Rows(0).Item("ISDCode"))

            ' Income flags come back as Booleans (bit, tinyint(1)), equal to "True" when ticked. A
            ' False unchecks the box, while NULL leaves it untouched. The Yes/No groups further
            ' down behave differently.
            If IsDBNull(tblForm49AA.Rows(0).Item("SalEmp")) = False Then
                If tblForm49AA.Rows(0).Item("SalEmp") = "True" Then
                    chkSalary.Checked = True
                Else
                    chkSalary.Checked = False
                End If
            End If

            ' Business income uses the same True/NULL rule as the salary flag above.
            If IsDBNull(tblForm49AA.Rows(0).Item("BusiIncome")) = False Then
                If tblForm49AA.Rows(0).Item("BusiIncome") = "True" Then
                    chkBusiness.Checked = True
                Else
                    chkBusiness.Checked = False
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("HouseIncome")) = False Then
                If tblForm49AA.Rows(0).Item("HouseIncome") = "True" Then
                    chkHouse.Checked = True
                Else
                    chkHouse.Checked = False
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("CapitailIncome")) = False Then
                If tblForm49AA.Rows(0).Item("CapitailIncome") = "True" Then
                    chkCapitalGain.Checked = True
                Else
                    chkCapitalGain.Checked = False
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("OtherSourceIncome")) = False Then
                If tblForm49AA.Rows(0).Item("OtherSourceIncome") = "True" Then
                    chkOtherSource.Checked = True
                Else
                    chkOtherSource.Checked = False
                End If
            End If

            ' The no-income flag is read on its own like the other five, so a record can come back
            ' with it ticked alongside income boxes; nothing here makes them exclusive.
            If IsDBNull(tblForm49AA.Rows(0).Item("Noincome")) = False Then
                If tblForm49AA.Rows(0).Item("Noincome") = "True" Then
                    chkNoIncone.Checked = True
                Else
                    chkNoIncone.Checked = False
                End If
            End If

            ' A non-empty code goes straight into Text without the Contains check used for states.
            ' An empty or NULL code clears the selection with SelectedIndex -1, so this combo
            ' never keeps a value from before the call.
            If IIf(IsDBNull(tblForm49AA.Rows(0).Item("BussCode")), "", tblForm49AA.Rows(0).Item("BussCode")) <> "" Then
                cboBussCode.Text = tblForm49AA.Rows(0).Item("BussCode")
            Else
                cboBussCode.SelectedIndex = -1
            End If

            ' Representative prefix uses the same four strings on its own boxes.
            If IsDBNull(tblForm49AA.Rows(0).Item("RepNamePrefix")) = False Then
                If tblForm49AA.Rows(0).Item("RepNamePrefix") = "Shri" Then
                    chkRepPrefix1.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("RepNamePrefix") = "Smt." Then
                    chkRepPrefix2.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("RepNamePrefix") = "Kumari" Then
                    chkRepPrefix3.Checked = True
                ElseIf tblForm49AA.Rows(0).Item("RepNamePrefix") = "M/s" Then
                    chkRepPrefix4.Checked = True
                End If
            End If

            txtRepLastName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepLastName")), "", tblForm49AA.Rows(0).Item("RepLastName"))
            txtRepFirstName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepFirstName")), "", tblForm49AA.Rows(0).Item("RepFirstName"))
            txtRepMiddleName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepMiddleName")), "", tblForm49AA.Rows(0).Item("RepMiddleName"))
            txtRepFlat.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepFlat")), "", tblForm49AA.Rows(0).Item("RepFlat"))
            txtRepPremises.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepPremises")), "", tblForm49AA.Rows(0).Item("RepPremises"))
            txtRepTaluka.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepTaluka")), "", tblForm49AA.Rows(0).Item("RepTaluka"))
            txtRepDist.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepDist")), "", tblForm49AA.Rows(0).Item("RepDist"))

            ' Same list-membership guard as the residence state.
            If cboRepState.Items.Contains(IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepState")), "", tblForm49AA.Rows(0).Item("RepState")).ToString) = True Then
                cboRepState.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepState")), "", tblForm49AA.Rows(0).Item("RepState"))
            End If

            txtRepPIN.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepPIN")), "", tblForm49AA.Rows(0).Item("RepPIN"))
            txtRepPO.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("RepPO")), "", tblForm49AA.Rows(0).Item("RepPO"))
            ' Proof of identity and proof of address follow the BussCode rule: a non-empty value
            ' is written to Text, otherwise the selection is cleared.
            If IIf(IsDBNull(tblForm49AA.Rows(0).Item("ProofIdentity")), "", tblForm49AA.Rows(0).Item("ProofIdentity")) <> "" Then
                cboProofIdentity.Text = tblForm49AA.Rows(0).Item("ProofIdentity")
            Else
                cboProofIdentity.SelectedIndex = -1
            End If
            If IIf(IsDBNull(tblForm49AA.Rows(0).Item("ProofAddr")), "", tblForm49AA.Rows(0).Item("ProofAddr")) <> "" Then
                cboProofAddress.Text = tblForm49AA.Rows(0).Item("ProofAddr")
            Else
                cboProofAddress.SelectedIndex = -1
            End If
            ' Verification details are plain text columns copied with the usual NULL-to-empty
            ' rule.
            txtMandatoryCertificates.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("ProofCertificate")), "", tblForm49AA.Rows(0).Item("ProofCertificate"))
            txtName.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("Name")), "", tblForm49AA.Rows(0).Item("Name"))
            txtCapacity.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("Capacity")), "", tblForm49AA.Rows(0).Item("Capacity"))
            txtTIN.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("TIN")), "", tblForm49AA.Rows(0).Item("TIN"))
            txtPlace.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("Place")), "", tblForm49AA.Rows(0).Item("Place"))
            ' Converted the same way as the date of birth above.
            mskVerifyDate.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("VerifyDate")), "", tblForm49AA.Rows(0).Item("VerifyDate"))

            ' chkIndividual is read after Status has been applied, so this block must stay below
            ' the Status block. If Status ticked some other box, chkIndividual keeps whatever
            ' state it had on entry. For example, Status "Individual" loads marital, citizenship
            ' and occupation details and skips NonIndStatus; Status "Company" does the reverse and
            ' leaves the individual combos untouched.
            If chkIndividual.Checked Then
                If IIf(IsDBNull(tblForm49AA.Rows(0).Item("IndMaritalStatus")), "", tblForm49AA.Rows(0).Item("IndMaritalStatus")) <> "" Then
                    cboMaritalStatus.Text = tblForm49AA.Rows(0).Item("IndMaritalStatus")
                Else
                    cboMaritalStatus.SelectedIndex = -1
                End If
                If IIf(IsDBNull(tblForm49AA.Rows(0).Item("IndCitizenshipStatus")), "", tblForm49AA.Rows(0).Item("IndCitizenshipStatus")) <> "" Then
                    cboCitizenshipStatus.Text = tblForm49AA.Rows(0).Item("IndCitizenshipStatus")
                Else
                    cboCitizenshipStatus.SelectedIndex = -1
                End If
                ' Reads back the combo text just assigned. Only "Foreigner" loads the country of
                ' citizenship; any other status, including a cleared selection, empties the box.
                If cboCitizenshipStatus.Text = "Foreigner" Then
                    txtCountryofCitizenship.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("CountryOfCitizenship")), "", tblForm49AA.Rows(0).Item("CountryOfCitizenship"))
                Else
                    txtCountryofCitizenship.Text = ""
                End If
                ' Column name is used exactly as spelled in the table.
                If IIf(IsDBNull(tblForm49AA.Rows(0).Item("IndOccDtails")), "", tblForm49AA.Rows(0).Item("IndOccDtails")) <> "" Then
                    cboOccupationDetails.Text = tblForm49AA.Rows(0).Item("IndOccDtails")
                Else
                    cboOccupationDetails.SelectedIndex = -1
                End If
            Else
                ' Six exact strings each tick one box, matched as spelled, such as "Public
                ' Comapany". Anything else ticks nothing.
                If IsDBNull(tblForm49AA.Rows(0).Item("NonIndStatus")) = False Then
                    If tblForm49AA.Rows(0).Item("NonIndStatus") = "Private Company" Then
                        chkPrivateCompany.Checked = True
                    ElseIf tblForm49AA.Rows(0).Item("NonIndStatus") = "Public Comapany" Then
                        chkPublicCompany.Checked = True
                    ElseIf tblForm49AA.Rows(0).Item("NonIndStatus") = "Body Corporate" Then
                        chkBodyCorporate.Checked = True
                    ElseIf tblForm49AA.Rows(0).Item("NonIndStatus") = "Financial Institution" Then
                        chkFinancialIns.Checked = True
                    ElseIf tblForm49AA.Rows(0).Item("NonIndStatus") = "Non Government Organization" Then
                        chkNonGovOrg.Checked = True
                    ElseIf tblForm49AA.Rows(0).Item("NonIndStatus") = "Charitable Organization" Then
                        chkCharitableOrg.Checked = True
                    End If
                End If
            End If

            ' Gross income and net worth are shown as text, with no numeric formatting.
            txtGrossINR.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("GrossINR")), "", tblForm49AA.Rows(0).Item("GrossINR"))
            txtNetwoth.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("Netwoth")), "", tblForm49AA.Rows(0).Item("Netwoth"))

            ' Unlike the income flags, "Yes" ticks the Yes box and any other non-NULL value, such
            ' as "No", "" or "N", ticks the No box; NULL ticks neither. This group also loads the
            ' exchange name only on Yes and blanks it otherwise.
            If IsDBNull(tblForm49AA.Rows(0).Item("StockExchange")) = False Then
                If tblForm49AA.Rows(0).Item("StockExchange") = "Yes" Then
                    chkStockExchangeYes.Checked = True
                    txtStockExchange.Text = IIf(IsDBNull(tblForm49AA.Rows(0).Item("StockExName")), "", tblForm49AA.Rows(0).Item("StockExName"))
                Else
                    chkStockExchangeNo.Checked = True
                    txtStockExchange.Text = ""
                End If
            End If

            ' Same Yes-or-else-No rule, with no related text field.
            If IsDBNull(tblForm49AA.Rows(0).Item("Control")) = False Then
                If tblForm49AA.Rows(0).Item("Control") = "Yes" Then
                    chkControlYes.Checked = True
                Else
                    chkControlNo.Checked = True
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("ForeignExchange")) = False Then
                If tblForm49AA.Rows(0).Item("ForeignExchange") = "Yes" Then
                    chkForeignExchangeYes.Checked = True
                Else
                    chkForeignExchangeNo.Checked = True
                End If
            End If

            ' Gaming and pawning each follow the Yes-or-else-No rule independently.
            If IsDBNull(tblForm49AA.Rows(0).Item("Gaming")) = False Then
                If tblForm49AA.Rows(0).Item("Gaming") = "Yes" Then
                    chkGamingYes.Checked = True
                Else
                    chkGamingNo.Checked = True
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("Pawning")) = False Then
                If tblForm49AA.Rows(0).Item("Pawning") = "Yes" Then
                    chkPawningYes.Checked = True
                Else
                    chkPawningNo.Checked = True
                End If
            End If

            ' The two political-exposure flags are independent, so a record may tick Yes on one
            ' and No on the other.
            If IsDBNull(tblForm49AA.Rows(0).Item("PoliticallyExPerson")) = False Then
                If tblForm49AA.Rows(0).Item("PoliticallyExPerson") = "Yes" Then
                    chkPoliticalYes.Checked = True
                Else
                    chkPoliticalNo.Checked = True
                End If
            End If

            If IsDBNull(tblForm49AA.Rows(0).Item("ReletedPEP")) = False Then
                If tblForm49AA.Rows(0).Item("ReletedPEP") = "Yes" Then
                    chkRelatedPoliticalYes.Checked = True
                Else
                    chkRelatedPoliticalNo.Checked = True
                End If
            End If

        End If

' Both the normal path and the error path leave through here. Exit Sub keeps the normal path from
' running into the handler.
PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Shows the form and routine name with the error text. Nothing is logged or rethrown, so
        ' the caller carries on as if the load had finished.
        MsgBox("Error at frmForm49AA : LoadForm49AA " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Clears the current error and ends the method through PROC_EXIT.
        Resume PROC_EXIT
    End Sub

End Class
