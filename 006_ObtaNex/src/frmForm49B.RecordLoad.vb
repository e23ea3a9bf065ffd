' Fills the Form 49B editor from one stored TDS_Form49B record. LoadForm49B checks the database
' connection, runs the table check, selects the row whose ID matches the number in lblID, and
' copies each column into its matching control, turning database nulls into empty strings. For
' each group of tick columns, the stored text is compared with the captions of that group's check
' boxes, and the box whose caption matches is ticked. Any runtime error jumps to one handler,
' which shows a message naming the routine and then leaves, so controls filled before the failing
' line keep their new values.
Partial Public Class frmForm49B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects lblID to already hold the record's ID. Apart from the nationality pair, check boxes
    ''' are only ever set to True here, so a box that was ticked before the call stays ticked.
    ''' </summary>
    Private Sub LoadForm49B()

        ' Every failure below goes to errHand, including a column name that the returned table
        ' does not contain.
        On Error GoTo errHand
        Dim dt As New DataTable
        ' The connection check runs before any query so that the select below has a connection to
        ' use.
        Call DataGateway.CheckDatabaseConnection()

        ' Runs before the select, so whatever it does to TDS_Form49B is finished before the record
        ' is read.
        Call checkForm49BTable()

        ' Val turns the label text into a number, so the ID goes into the SQL as an unquoted
        ' numeral: "7" gives "Where ID = 7", "12abc" gives 12, and an empty label gives 0. The
        ' trailing empty string adds nothing to the query.
        Dim sSqlstring As String = "Select * From TDS_Form49B " _
                                      & "Where ID = " & Val(lblID.Text).ToString & ""
        ' Only the first row of the result is ever read, even if several rows share the ID.
        dt = Connect.GetTable(sSqlstring)
        ' When no row matches, no control is changed and control falls through to Exit_line.
        If dt.Rows.Count > 0 Then
            ' IIf evaluates both of its arguments, so the column is read twice and a null becomes
            ' "". The Object result is converted to text implicitly on assignment.
            txtAssessingOfficer.Text = IIf(IsDBNull(dt.Rows(0).Item("AssessingOfficer")), "", dt.Rows(0).Item("AssessingOfficer"))
            txtITOffice.Text = IIf(IsDBNull(dt.Rows(0).Item("ITOffice")), "", dt.Rows(0).Item("ITOffice"))
            txtAOCode.Text = IIf(IsDBNull(dt.Rows(0).Item("AOCode")), "", dt.Rows(0).Item("AOCode"))
            txtRangeCode.Text = IIf(IsDBNull(dt.Rows(0).Item("RangeCode")), "", dt.Rows(0).Item("RangeCode"))
            txtAONumber.Text = IIf(IsDBNull(dt.Rows(0).Item("AONumber")), "", dt.Rows(0).Item("AONumber"))
            txtAreaCode.Text = IIf(IsDBNull(dt.Rows(0).Item("AreaCode")), "", dt.Rows(0).Item("AreaCode"))
            txtAOType.Text = IIf(IsDBNull(dt.Rows(0).Item("AOType")), "", dt.Rows(0).Item("AOType"))
            ' The column and control names differ here: ApplicantName feeds txtNameOfApplicant.
            txtNameOfApplicant.Text = IIf(IsDBNull(dt.Rows(0).Item("ApplicantName")), "", dt.Rows(0).Item("ApplicantName"))


            ' Each tick column stores the caption text of the chosen box. The first caption equal
            ' to the stored value is ticked, and a value that matches no caption ticks nothing. A
            ' null column is skipped before any comparison is made.
            If Not IsDBNull(dt.Rows(0).Item("CentralStateGovtTick")) Then
                If dt.Rows(0).Item("CentralStateGovtTick") = chkCentralStateGovt.Text Then
                    chkCentralStateGovt.Checked = True
                ElseIf dt.Rows(0).Item("CentralStateGovtTick") = chkCentralStateGovt1.Text Then
                    chkCentralStateGovt1.Checked = True
                ElseIf dt.Rows(0).Item("CentralStateGovtTick") = chkCentralStateGovt2.Text Then
                    chkCentralStateGovt2.Checked = True
                ElseIf dt.Rows(0).Item("CentralStateGovtTick") = chkCentralStateGovt3.Text Then
                    chkCentralStateGovt3.Checked = True
                End If
            End If


            ' This group has two boxes, so only two stored values can tick anything.
            If Not IsDBNull(dt.Rows(0).Item("StatutoryAutonomousTick")) Then
                If dt.Rows(0).Item("StatutoryAutonomousTick") = chkStatutoryAutonomous1.Text Then
                    chkStatutoryAutonomous1.Checked = True
                ElseIf dt.Rows(0).Item("StatutoryAutonomousTick") = chkStatutoryAutonomous2.Text Then
                    chkStatutoryAutonomous2.Checked = True
                End If
            End If


            ' The same caption matching is applied to the four company boxes.
            If Not IsDBNull(dt.Rows(0).Item("CompanyTick")) Then
                If dt.Rows(0).Item("CompanyTick") = chkCompany1.Text Then
                    chkCompany1.Checked = True
                ElseIf dt.Rows(0).Item("CompanyTick") = chkCompany2.Text Then
                    chkCompany2.Checked = True
                ElseIf dt.Rows(0).Item("CompanyTick") = chkCompany3.Text Then
                    chkCompany3.Checked = True
                ElseIf dt.Rows(0).Item("CompanyTick") = chkCompany4.Text Then
                    chkCompany4.Checked = True
                End If
            End If

            ' Four captions are checked in order; once one matches, the later ones are not
            ' compared.
            If Not IsDBNull(dt.Rows(0).Item("CoBranchDivisionTick")) Then
                If dt.Rows(0).Item("CoBranchDivisionTick") = chkCoBranchDivision1.Text Then
                    chkCoBranchDivision1.Checked = True
                ElseIf dt.Rows(0).Item("CoBranchDivisionTick") = chkCoBranchDivision2.Text Then
                    chkCoBranchDivision2.Checked = True
                ElseIf dt.Rows(0).Item("CoBranchDivisionTick") = chkCoBranchDivision3.Text Then
                    chkCoBranchDivision3.Checked = True
                ElseIf dt.Rows(0).Item("CoBranchDivisionTick") = chkCoBranchDivision4.Text Then
                    chkCoBranchDivision4.Checked = True
                End If
            End If

            ' Same pattern for the two individual/HUF boxes.
            If Not IsDBNull(dt.Rows(0).Item("IndividualHUFTick")) Then
                If dt.Rows(0).Item("IndividualHUFTick") = chkIndividualHUF1.Text Then
                    chkIndividualHUF1.Checked = True
                ElseIf dt.Rows(0).Item("IndividualHUFTick") = chkIndividualHUF2.Text Then
                    chkIndividualHUF2.Checked = True
                End If
            End If

            ' Three prefix captions are compared against the stored text.
            If Not IsDBNull(dt.Rows(0).Item("IndividualPrefixTick")) Then
                If dt.Rows(0).Item("IndividualPrefixTick") = chkIndividualPrefix1.Text Then
                    chkIndividualPrefix1.Checked = True
                ElseIf dt.Rows(0).Item("IndividualPrefixTick") = chkIndividualPrefix2.Text Then
                    chkIndividualPrefix2.Checked = True
                ElseIf dt.Rows(0).Item("IndividualPrefixTick") = chkIndividualPrefix3.Text Then
                    chkIndividualPrefix3.Checked = True
                End If
            End If


            ' Two branch boxes; any other stored value leaves both unchanged.
            If Not IsDBNull(dt.Rows(0).Item("IndividualHUFBranchTick")) Then
                If dt.Rows(0).Item("IndividualHUFBranchTick") = chkIndividualHUFBranch1.Text Then
                    chkIndividualHUFBranch1.Checked = True
                ElseIf dt.Rows(0).Item("IndividualHUFBranchTick") = chkIndividualHUFBranch2.Text Then
                    chkIndividualHUFBranch2.Checked = True
                End If
            End If

            ' Three branch prefix captions are compared in order, as in the groups above.
            If Not IsDBNull(dt.Rows(0).Item("IndividualBranchPrefixTick")) Then
                If dt.Rows(0).Item("IndividualBranchPrefixTick") = chkIndividualBranchPrefix1.Text Then
                    chkIndividualBranchPrefix1.Checked = True
                ElseIf dt.Rows(0).Item("IndividualBranchPrefixTick") = chkIndividualBranchPrefix2.Text Then
                    chkIndividualBranchPrefix2.Checked = True
                ElseIf dt.Rows(0).Item("IndividualBranchPrefixTick") = chkIndividualBranchPrefix3.Text Then
                    chkIndividualBranchPrefix3.Checked = True
                End If
            End If

            ' Unlike the other groups, this pair is set both ways, so a matching value leaves
            ' exactly one of the two boxes ticked. A value matching neither caption leaves both
            ' boxes as they were.
            If Not IsDBNull(dt.Rows(0).Item("Nationality")) Then
                If dt.Rows(0).Item("Nationality") = chkNationality1.Text Then
                    chkNationality1.Checked = True
                    chkNationality2.Checked = False
                ElseIf dt.Rows(0).Item("Nationality") = chkNationality2.Text Then
                    chkNationality2.Checked = True
                    chkNationality1.Checked = False
                End If
            End If

            ' The remaining columns are plain text copies with the same null-to-empty rule as the
            ' fields at the top.
            txtGovtOffice.Text = IIf(IsDBNull(dt.Rows(0).Item("GovtOffice")), "", dt.Rows(0).Item("GovtOffice"))
            txtGovtOrganization.Text = IIf(IsDBNull(dt.Rows(0).Item("GovtOrganization")), "", dt.Rows(0).Item("GovtOrganization"))
            txtGovtDept.Text = IIf(IsDBNull(dt.Rows(0).Item("GovtDept")), "", dt.Rows(0).Item("GovtDept"))
            txtGovtMinistry.Text = IIf(IsDBNull(dt.Rows(0).Item("GovtMinistry")), "", dt.Rows(0).Item("GovtMinistry"))
            txtGovtPersonResponsible.Text = IIf(IsDBNull(dt.Rows(0).Item("GovtPersonResponsible")), "", dt.Rows(0).Item("GovtPersonResponsible"))
            txtLAOffice.Text = IIf(IsDBNull(dt.Rows(0).Item("LAOffice")), "", dt.Rows(0).Item("LAOffice"))
            txtLAOrganization.Text = IIf(IsDBNull(dt.Rows(0).Item("LAOrganization")), "", dt.Rows(0).Item("LAOrganization"))
            txtLAPersonResponsible.Text = IIf(IsDBNull(dt.Rows(0).Item("LAPersonResponsible")), "", dt.Rows(0).Item("LAPersonResponsible"))
            txtCoName.Text = IIf(IsDBNull(dt.Rows(0).Item("CoName")), "", dt.Rows(0).Item("CoName"))
            txtCoPersonResponsible.Text = IIf(IsDBNull(dt.Rows(0).Item("CoPersonResponsible")), "", dt.Rows(0).Item("CoPersonResponsible"))
            txtCoBranchPersonResponsible.Text = IIf(IsDBNull(dt.Rows(0).Item("CoBranchPersonResponsible")), "", dt.Rows(0).Item("CoBranchPersonResponsible"))
            txtCoBranchName.Text = IIf(IsDBNull(dt.Rows(0).Item("CoBranchName")), "", dt.Rows(0).Item("CoBranchName"))
            txtCoBranchDivision.Text = IIf(IsDBNull(dt.Rows(0).Item("CoBranchDivision")), "", dt.Rows(0).Item("CoBranchDivision"))
            txtCoBranchLocation.Text = IIf(IsDBNull(dt.Rows(0).Item("CoBranchLocation")), "", dt.Rows(0).Item("CoBranchLocation"))
            txtLastName.Text = IIf(IsDBNull(dt.Rows(0).Item("LastName")), "", dt.Rows(0).Item("LastName"))
            txtFirstName.Text = IIf(IsDBNull(dt.Rows(0).Item("FirstName")), "", dt.Rows(0).Item("FirstName"))
            txtMiddleName.Text = IIf(IsDBNull(dt.Rows(0).Item("MiddleName")), "", dt.Rows(0).Item("MiddleName"))
            txtBussLastName.Text = IIf(IsDBNull(dt.Rows(0).Item("BussLastName")), "", dt.Rows(0).Item("BussLastName"))
            txtBussFirstName.Text = IIf(IsDBNull(dt.Rows(0).Item("BussFirstName")), "", dt.Rows(0).Item("BussFirstName"))
            txtBussMiddleName.Text = IIf(IsDBNull(dt.Rows(0).Item("BussMiddleName")), "", dt.Rows(0).Item("BussMiddleName"))
            txtBussLocation.Text = IIf(IsDBNull(dt.Rows(0).Item("BussLocation")), "", dt.Rows(0).Item("BussLocation"))
            txtFirmName.Text = IIf(IsDBNull(dt.Rows(0).Item("FirmName")), "", dt.Rows(0).Item("FirmName"))
            txtFirmBranchName.Text = IIf(IsDBNull(dt.Rows(0).Item("FirmBranchName")), "", dt.Rows(0).Item("FirmBranchName"))
            txtFirmBranchLocation.Text = IIf(IsDBNull(dt.Rows(0).Item("FirmBranchLocation")), "", dt.Rows(0).Item("FirmBranchLocation"))
            txtFlat.Text = IIf(IsDBNull(dt.Rows(0).Item("Flat")), "", dt.Rows(0).Item("Flat"))
            txtPremises.Text = IIf(IsDBNull(dt.Rows(0).Item("Premises")), "", dt.Rows(0).Item("Premises"))
            txtRoad.Text = IIf(IsDBNull(dt.Rows(0).Item("Road")), "", dt.Rows(0).Item("Road"))
            txtArea.Text = IIf(IsDBNull(dt.Rows(0).Item("Area")), "", dt.Rows(0).Item("Area"))
            txtTown.Text = IIf(IsDBNull(dt.Rows(0).Item("Town")), "", dt.Rows(0).Item("Town"))
            ' The column is written as "state"; DataTable column lookup by name ignores case
            ' unless two columns differ only by case.
            txtState.Text = IIf(IsDBNull(dt.Rows(0).Item("state")), "", dt.Rows(0).Item("state"))
            txtPINCode.Text = IIf(IsDBNull(dt.Rows(0).Item("PinCode")), "", dt.Rows(0).Item("PinCode"))
            txtSTDNo.Text = IIf(IsDBNull(dt.Rows(0).Item("STDNo")), "", dt.Rows(0).Item("STDNo"))
            txtTelNo.Text = IIf(IsDBNull(dt.Rows(0).Item("TelNo")), "", dt.Rows(0).Item("TelNo"))
            txtEmail.Text = IIf(IsDBNull(dt.Rows(0).Item("Email")), "", dt.Rows(0).Item("Email"))
            txtPAN.Text = IIf(IsDBNull(dt.Rows(0).Item("PAN")), "", dt.Rows(0).Item("PAN"))
            txtTAN.Text = IIf(IsDBNull(dt.Rows(0).Item("Tan")), "", dt.Rows(0).Item("Tan"))
            txtTCN.Text = IIf(IsDBNull(dt.Rows(0).Item("TCN")), "", dt.Rows(0).Item("TCN"))
            ' The stored value is turned into text by implicit conversion before the masked box
            ' takes it, so what shows depends on how that text fits the mask.
            mskDate.Text = IIf(IsDBNull(dt.Rows(0).Item("Date")), "", dt.Rows(0).Item("Date"))
            txtVerificationName.Text = IIf(IsDBNull(dt.Rows(0).Item("VerificationName")), "", dt.Rows(0).Item("VerificationName"))
            txtVerificationCapacity.Text = IIf(IsDBNull(dt.Rows(0).Item("VerificationCapacity")), "", dt.Rows(0).Item("VerificationCapacity"))
            ' The VerificationAt column feeds txtVerificationDay; the names do not match.
            txtVerificationDay.Text = IIf(IsDBNull(dt.Rows(0).Item("VerificationAt")), "", dt.Rows(0).Item("VerificationAt"))


        End If


' Reached both after a normal load and after the error handler resumes.
Exit_line:
        Exit Sub
errHand:
        ' Shows the error text with the form and routine names so the user can tell where the load
        ' failed.
        MsgBox("Error at frmForm49B: LoadForm49B " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and continues at Exit_line, so the sub ends quietly
        ' after the message.
        Resume Exit_line

    End Sub
End Class
