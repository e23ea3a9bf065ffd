' Fills the Form 49A entry screen from one saved TDS_Form49A record, chosen by the number shown in
' lblID. The record comes back from Connect.GetTable as a DataTable, and only its first row is
' read, column by column, into the text boxes, check boxes, masked boxes and combo boxes of this
' partial form class. Plain text columns are copied with database nulls turned into empty text.
' Columns that hold a choice are matched against fixed strings to tick one control. A single On
' Error handler covers the whole load, so a failure partway leaves earlier controls filled and
' later ones untouched.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Web
Imports RestSharp

Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

#Region "Form49A"
    ''' <summary>
    ''' Takes no parameters and returns nothing. The record key comes only from lblID.Text, so that
    ''' label must hold the ID before this is called, and every result lands directly in the form's
    ''' controls.
    ''' </summary>
    Private Sub LoadForm49A()
        ' Any runtime error jumps to the handler at the end, for example a column name the result
        ' lacks, since the DataRow indexer throws for an unknown name. Controls set before the
        ' error keep their new values and the rest are skipped.
        On Error GoTo LoadForm49AErr
        ' This empty table is discarded as soon as GetTable returns its own table.
        Dim dtForm49A As New DataTable
        ' Val reads the leading number from the label text and gives 0 when there is none, so ""
        ' becomes "ID = 0" and "12abc" becomes "ID = 12". That number is concatenated straight
        ' into the SQL text.
        Dim strQuery As String = "Select * From TDS_Form49A Where ID = " & Val(lblID.Text).ToString & ""
        dtForm49A = Connect.GetTable(strQuery)
        ' With no matching row every control stays as it was, and with several rows only the first
        ' is used.
        If dtForm49A.Rows.Count > 0 Then
            ' IIf evaluates both branches, which works here because reading a DBNull cell does not
            ' throw. The Object result is converted to String by late binding when it is assigned
            ' to Text.
            txtAreaCode.Text = IIf(IsDBNull(dtForm49A.Rows(0)("AreaCode")) = True, "", dtForm49A.Rows(0)("AreaCode"))
            txtAOType.Text = IIf(IsDBNull(dtForm49A.Rows(0)("AOType")) = True, "", dtForm49A.Rows(0)("AOType"))
            txtRangeCode.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RangeCode")) = True, "", dtForm49A.Rows(0)("RangeCode"))
            txtAONo.Text = IIf(IsDBNull(dtForm49A.Rows(0)("AONo")) = True, "", dtForm49A.Rows(0)("AONo"))
            ' These choices only tick a box and never clear the others; the pick clears the form
            ' before it loads. The saved text must match exactly, including the dot in "Smt.".
            If IsDBNull(dtForm49A.Rows(0)("NamePrefix")) = False Then
                If dtForm49A.Rows(0)("NamePrefix") = "Shri" Then
                    chkPrefix1.Checked = True
                ElseIf dtForm49A.Rows(0)("NamePrefix") = "Smt." Then
                    chkPrefix2.Checked = True
                ElseIf dtForm49A.Rows(0)("NamePrefix") = "Kumari" Then
                    chkPrefix3.Checked = True
                ElseIf dtForm49A.Rows(0)("NamePrefix") = "M/s" Then
                    chkPrefix4.Checked = True
                End If
            End If
            txtLastName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("LastName")) = True, "", dtForm49A.Rows(0)("LastName"))
            txtFirstName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("FirstName")) = True, "", dtForm49A.Rows(0)("FirstName"))
            txtMiddleName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("MiddleName")) = True, "", dtForm49A.Rows(0)("MiddleName"))
            txtAbbreviation.Text = IIf(IsDBNull(dtForm49A.Rows(0)("CardName")) = True, "", dtForm49A.Rows(0)("CardName"))
            ' OthName follows the same tick-only rule, and a value other than "Yes" or "No" ticks
            ' neither box.
            If IsDBNull(dtForm49A.Rows(0)("OthName")) = False Then
                If dtForm49A.Rows(0)("OthName") = "Yes" Then
                    chkOtherNameYes.Checked = True
                ElseIf dtForm49A.Rows(0)("OthName") = "No" Then
                    chkOtherNameNo.Checked = True
                End If
            End If
            ' Uses the same four literals as the main prefix but drives a separate set of check
            ' boxes.
            If IsDBNull(dtForm49A.Rows(0)("OthNamePrefix")) = False Then
                If dtForm49A.Rows(0)("OthNamePrefix") = "Shri" Then
                    chkOtherPrefix1.Checked = True
                ElseIf dtForm49A.Rows(0)("OthNamePrefix") = "Smt." Then
                    chkOtherPrefix2.Checked = True
                ElseIf dtForm49A.Rows(0)("OthNamePrefix") = "Kumari" Then
                    chkOtherPrefix3.Checked = True
                ElseIf dtForm49A.Rows(0)("OthNamePrefix") = "M/s" Then
                    chkOtherPrefix4.Checked = True
                End If
            End If

            ' Only the exact texts "Yes" and "No" tick a box, and a null or any other value leaves
            ' both untouched.
            If IsDBNull(dtForm49A.Rows(0)("MotherIsSingleParent")) = False Then
                If dtForm49A.Rows(0)("MotherIsSingleParent") = "Yes" Then
                    chkMotherIsSingleParentYes.Checked = True
                ElseIf dtForm49A.Rows(0)("MotherIsSingleParent") = "No" Then
                    chkMotherIsSingleParentNo.Checked = True
                End If
            End If

            txtOthLastName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OthLastName")) = True, "", dtForm49A.Rows(0)("OthLastName"))
            txtOthFirstName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OthFirstName")) = True, "", dtForm49A.Rows(0)("OthFirstName"))
            txtOthMiddleName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OthMiddleName")) = True, "", dtForm49A.Rows(0)("OthMiddleName"))
            ' Three literal values are recognised, and any other stored text ticks none of the
            ' three boxes.
            If IsDBNull(dtForm49A.Rows(0)("Sex")) = False Then
                If dtForm49A.Rows(0)("Sex") = "Male" Then
                    chkSexMale.Checked = True
                ElseIf dtForm49A.Rows(0)("Sex") = "Female" Then
                    chkSexFemale.Checked = True
                ElseIf dtForm49A.Rows(0)("Sex") = "Transgender" Then
                    chkTransgender.Checked = True
                End If
            End If
            ' The DOB value is converted to text in whatever form its column type gives, then
            ' fitted to the box's mask, so that text has to suit the mask for the date to show as
            ' saved.
            mskDOB.Text = IIf(IsDBNull(dtForm49A.Rows(0)("DOB")) = True, "", dtForm49A.Rows(0)("DOB"))
            txtFatherLastName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("FatherLastName")) = True, "", dtForm49A.Rows(0)("FatherLastName"))
            txtFatherFirstName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("FatherFirstName")) = True, "", dtForm49A.Rows(0)("FatherFirstName"))
            txtFatherMiddleName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("FatherMiddleName")) = True, "", dtForm49A.Rows(0)("FatherMiddleName"))
            txtMotherLastName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("MotherLastName")) = True, "", dtForm49A.Rows(0)("MotherLastName"))
            txtMotherFirstName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("MotherFirstName")) = True, "", dtForm49A.Rows(0)("MotherFirstName"))
            txtMotherMiddleName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("MotherMiddleName")) = True, "", dtForm49A.Rows(0)("MotherMiddleName"))
            ' The two stored labels must match exactly, apostrophes included, or neither parent
            ' box is ticked.
            If IsDBNull(dtForm49A.Rows(0)("PrintFatherMother")) = False Then
                If dtForm49A.Rows(0)("PrintFatherMother") = "Father's Name" Then
                    chkFathersName.Checked = True
                ElseIf dtForm49A.Rows(0)("PrintFatherMother") = "Mother's Name" Then
                    chkMothersName.Checked = True
                End If
            End If
            ' Residence columns go to the txtRes boxes here and office columns to the txtOff boxes
            ' below. The one exception is OffName, which fills txtOfficeName.
            txtResFlat.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResFlat")) = True, "", dtForm49A.Rows(0)("ResFlat"))
            txtResPremises.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResPremises")) = True, "", dtForm49A.Rows(0)("ResPremises"))
            txtResTaluka.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResTaluka")) = True, "", dtForm49A.Rows(0)("ResTaluka"))
            txtResDist.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResDist")) = True, "", dtForm49A.Rows(0)("ResDist"))
            txtResState.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResState")) = True, "", dtForm49A.Rows(0)("ResState"))
            txtResPIN.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResPIN")) = True, "", dtForm49A.Rows(0)("ResPIN"))
            txtResPO.Text = IIf(IsDBNull(dtForm49A.Rows(0)("ResPO")) = True, "", dtForm49A.Rows(0)("ResPO"))
            txtOfficeName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffName")) = True, "", dtForm49A.Rows(0)("OffName"))
            txtOffFlat.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffFlat")) = True, "", dtForm49A.Rows(0)("OffFlat"))
            txtOffPremises.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffPremises")) = True, "", dtForm49A.Rows(0)("OffPremises"))
            txtOffTaluka.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffTaluka")) = True, "", dtForm49A.Rows(0)("OffTaluka"))
            txtOffDist.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffDist")) = True, "", dtForm49A.Rows(0)("OffDist"))
            txtOffState.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffState")) = True, "", dtForm49A.Rows(0)("OffState"))
            txtOffPIN.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffPIN")) = True, "", dtForm49A.Rows(0)("OffPIN"))
            txtOffPO.Text = IIf(IsDBNull(dtForm49A.Rows(0)("OffPO")) = True, "", dtForm49A.Rows(0)("OffPO"))
            ' "Resident" selects optCommAddr1 and "Office" selects optCommAddr2. Any other stored
            ' text selects neither.
            If IsDBNull(dtForm49A.Rows(0)("CommAddr")) = False Then
                If dtForm49A.Rows(0)("CommAddr") = "Resident" Then
                    optCommAddr1.Checked = True
                ElseIf dtForm49A.Rows(0)("CommAddr") = "Office" Then
                    optCommAddr2.Checked = True
                End If
            End If
            ' Column names differ from control names here: TelNo fills txtPhone and EmailID fills
            ' txtEmail.
            txtCountryCode.Text = IIf(IsDBNull(dtForm49A.Rows(0)("CountryCode")) = True, "", dtForm49A.Rows(0)("CountryCode"))
            txtSTDCode.Text = IIf(IsDBNull(dtForm49A.Rows(0)("STDCode")) = True, "", dtForm49A.Rows(0)("STDCode"))
            txtPhone.Text = IIf(IsDBNull(dtForm49A.Rows(0)("TelNo")) = True, "", dtForm49A.Rows(0)("TelNo"))
            txtEmail.Text = IIf(IsDBNull(dtForm49A.Rows(0)("EmailID")) = True, "", dtForm49A.Rows(0)("EmailID"))
            ' Status is compared in order against eleven literal strings, and each must equal the
            ' saved text exactly as written. For example, the saved value "Truts" is what ticks
            ' chkTrusts, and any text not in the list ticks nothing.
            If IsDBNull(dtForm49A.Rows(0)("Status")) = False Then
                If dtForm49A.Rows(0)("Status") = "Individual" Then
                    chkIndividual.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Hindu Undivided Family" Then
                    chkHUF.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Company" Then
                    chkCompany.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Partnership Firm" Then
                    chkPartnershipFirm.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Association of Person" Then
                    chkAOP.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Limited Liability Partnership" Then
                    chkLtdPartnership.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Body of Individuals" Then
                    chkBOI.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Local Authority" Then
                    chkLocalAuthority.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Artificial Juridicial Person" Then
                    chkAJP.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Government" Then
                    chkGovernment.Checked = True
                ElseIf dtForm49A.Rows(0)("Status") = "Truts" Then
                    chkTrusts.Checked = True
                End If
            End If
            ' AadharCardNumber fills txtAdharCardNumber, so the column and control spellings
            ' differ.
            txtRegNo.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RegNumber")) = True, "", dtForm49A.Rows(0)("RegNumber"))
            txtAdharCardNumber.Text = IIf(IsDBNull(dtForm49A.Rows(0)("AadharCardNumber")) = True, "", dtForm49A.Rows(0)("AadharCardNumber"))
            ' ToString gives the same result as the IIf pattern above, because a DBNull converts
            ' to an empty string.
            txtAadharId.Text = dtForm49A.Rows(0)("AadharId").ToString
            txtAadharName.Text = dtForm49A.Rows(0)("AadharName").ToString
            ' SalEmp is read according to the backend flag. When blnIsMySql is False the stored
            ' value must equal "True", and when it is True the value is compared with the number
            ' 1. Either way a non-null value sets the box both on and off, while a null leaves it
            ' alone.
            If GalreRen_TDS.blnIsMySql = False Then
                If IsDBNull(dtForm49A.Rows(0)("SalEmp")) = False Then
                    If dtForm49A.Rows(0)("SalEmp") = "True" Then
                        chkSalary.Checked = True
                    Else
                        chkSalary.Checked = False
                    End If
                End If
            Else
                If IsDBNull(dtForm49A.Rows(0)("SalEmp")) = False Then
                    If dtForm49A.Rows(0)("SalEmp") = 1 Then
                        chkSalary.Checked = True
                    Else
                        chkSalary.Checked = False
                    End If
                End If
            End If

            ' Unlike SalEmp, this flag and the following income flags are compared with "True"
            ' whichever backend is in use. Each non-null value both ticks and clears its box, so
            ' these boxes end up matching the record even if the form was not cleared first.
            If IsDBNull(dtForm49A.Rows(0)("BusiIncome")) = False Then
                If dtForm49A.Rows(0)("BusiIncome") = "True" Then
                    chkBusiness.Checked = True
                Else
                    chkBusiness.Checked = False
                End If
            End If
            If IsDBNull(dtForm49A.Rows(0)("HouseIncome")) = False Then
                If dtForm49A.Rows(0)("HouseIncome") = "True" Then
                    chkHouse.Checked = True
                Else
                    chkHouse.Checked = False
                End If
            End If
            ' The column is named CapitailIncome in the query result and must be spelled that way
            ' here. An unknown name raises an error and stops the rest of the load.
            If IsDBNull(dtForm49A.Rows(0)("CapitailIncome")) = False Then
                If dtForm49A.Rows(0)("CapitailIncome") = "True" Then
                    chkCapitalGain.Checked = True
                Else
                    chkCapitalGain.Checked = False
                End If
            End If
            If IsDBNull(dtForm49A.Rows(0)("OtherSourceIncome")) = False Then
                If dtForm49A.Rows(0)("OtherSourceIncome") = "True" Then
                    chkOtherSource.Checked = True
                Else
                    chkOtherSource.Checked = False
                End If
            End If
            ' The Noincome column drives chkNoIncone, and both names are used exactly as spelled.
            If IsDBNull(dtForm49A.Rows(0)("Noincome")) = False Then
                If dtForm49A.Rows(0)("Noincome") = "True" Then
                    chkNoIncone.Checked = True
                Else
                    chkNoIncone.Checked = False
                End If
            End If

            ' The combo text is set only when the stored code is non-empty. A null or empty value
            ' instead sets SelectedIndex to -1, which removes any selection left from an earlier
            ' record.
            If IIf(IsDBNull(dtForm49A.Rows(0)("BussCode")) = True, "", dtForm49A.Rows(0)("BussCode")) <> "" Then
                cboBussCode.Text = dtForm49A.Rows(0)("BussCode")
            Else
                cboBussCode.SelectedIndex = -1
            End If

            ' The representative prefix uses the same four literals and the same tick-only
            ' behaviour as the applicant prefix.
            If IsDBNull(dtForm49A.Rows(0)("RepNamePrefix")) = False Then
                If dtForm49A.Rows(0)("RepNamePrefix") = "Shri" Then
                    chkRepPrefix1.Checked = True
                ElseIf dtForm49A.Rows(0)("RepNamePrefix") = "Smt." Then
                    chkRepPrefix2.Checked = True
                ElseIf dtForm49A.Rows(0)("RepNamePrefix") = "Kumari" Then
                    chkRepPrefix3.Checked = True
                ElseIf dtForm49A.Rows(0)("RepNamePrefix") = "M/s" Then
                    chkRepPrefix4.Checked = True
                End If
            End If

            ' The representative name and address columns map one-to-one onto the txtRep boxes,
            ' with nulls becoming empty text.
            txtRepLastName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepLastName")) = True, "", dtForm49A.Rows(0)("RepLastName"))
            txtRepFirstName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepFirstName")) = True, "", dtForm49A.Rows(0)("RepFirstName"))
            txtRepMiddleName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepMiddleName")) = True, "", dtForm49A.Rows(0)("RepMiddleName"))
            txtRepFlat.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepFlat")) = True, "", dtForm49A.Rows(0)("RepFlat"))
            txtRepPremises.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepPremises")) = True, "", dtForm49A.Rows(0)("RepPremises"))
            txtRepTaluka.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepTaluka")) = True, "", dtForm49A.Rows(0)("RepTaluka"))
            txtRepDist.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepDist")) = True, "", dtForm49A.Rows(0)("RepDist"))
            txtRepState.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepState")) = True, "", dtForm49A.Rows(0)("RepState"))
            txtRepPIN.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepPIN")) = True, "", dtForm49A.Rows(0)("RepPIN"))
            txtRepPO.Text = IIf(IsDBNull(dtForm49A.Rows(0)("RepPO")) = True, "", dtForm49A.Rows(0)("RepPO"))

            ' Each of the three proof combos follows the same rule as the business code: set the
            ' text when the value is non-empty, otherwise clear the selection.
            If IIf(IsDBNull(dtForm49A.Rows(0)("ProofIdentity")) = True, "", dtForm49A.Rows(0)("ProofIdentity")) <> "" Then
                cboProofIdentity.Text = dtForm49A.Rows(0)("ProofIdentity")
            Else
                cboProofIdentity.SelectedIndex = -1
            End If

            If IIf(IsDBNull(dtForm49A.Rows(0)("ProofDOB")) = True, "", dtForm49A.Rows(0)("ProofDOB")) <> "" Then
                cboDOBProof.Text = dtForm49A.Rows(0)("ProofDOB")
            Else
                cboDOBProof.SelectedIndex = -1
            End If

            If IIf(IsDBNull(dtForm49A.Rows(0)("ProofAddr")) = True, "", dtForm49A.Rows(0)("ProofAddr")) <> "" Then
                cboProofAddress.Text = dtForm49A.Rows(0)("ProofAddr")
            Else
                cboProofAddress.SelectedIndex = -1
            End If
            txtName.Text = IIf(IsDBNull(dtForm49A.Rows(0)("Name")) = True, "", dtForm49A.Rows(0)("Name"))
            txtCapacity.Text = IIf(IsDBNull(dtForm49A.Rows(0)("Capacity")) = True, "", dtForm49A.Rows(0)("Capacity"))
            ' The verification date goes through its mask the same way the date of birth does.
            mskVerifyDate.Text = IIf(IsDBNull(dtForm49A.Rows(0)("VerifyDate")) = True, "", dtForm49A.Rows(0)("VerifyDate"))
        End If
' This is the normal exit point, and Exit Sub keeps execution from falling into the handler below.
LoadForm49AExit:
        Exit Sub
LoadForm49AErr:
        ' The handler shows the error text as an information box and does not rethrow, so the
        ' caller cannot tell that the load stopped early.
        MsgBox("Error at frmForm49A : LoadForm49A " & vbCrLf & Err.Description, vbInformation)
        ' Resuming at the exit label clears the error state before the Sub returns.
        Resume LoadForm49AExit
    End Sub
#End Region
End Class
