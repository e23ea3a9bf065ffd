' Fills the TAN correction form with one saved record from the TDS_TANCorrection table, chosen by
' the numeric ID shown in lblID. The record is read once into a DataTable, and its first row is
' copied into the form's text boxes, the state combo and many check boxes. In the text columns a
' database null becomes an empty string, and a flag column ticks its check box only when its text
' is exactly "1". lblID must hold the record's ID before this runs. Any runtime error is reported
' in a message box and ends the load, so the form can be left partly filled.
Imports System.Data
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web.UI
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices

Partial Public Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the record for lblID and spreads it over the form's controls, one column per control.
    ''' Nothing is returned; the result is the state of the controls. When no row matches, every
    ''' control keeps the value it had before.
    ''' </summary>
    Private Sub LoadTANCorrection()
        ' Any error from here on, such as a column name that is not in the table, jumps to L1.
        ' Controls filled before the failing line keep their new values, and the rest keep their
        ' old ones.
        On Error GoTo L1
        Dim strSelect As String
        Dim adoDBRead As New DataTable
        Dim DsRow As DataRow


        ' Val reads leading numeric text and yields 0 for text it cannot read. For example, "7"
        ' gives "Select * From TDS_TANCorrection Where ID =7", "12abc" gives ID =12, and an empty
        ' label gives ID =0.
        strSelect = "Select * From TDS_TANCorrection" & " Where ID =" & Val(lblID.Text)
        ' The returned table replaces the empty DataTable created in the declaration.
        adoDBRead = Connect.GetTable(strSelect)
        ' Only the first row is used if the query returns several, and with zero rows the whole
        ' block is skipped.
        If adoDBRead.Rows.Count > 0 Then
            DsRow = adoDBRead.Rows(0)

            ' IIf evaluates both of its branches, so DsRow.Item is read even when the value is
            ' null. The result is an Object that VB converts to String on assignment, so numeric
            ' columns show as their plain text.
            txtTAN.Text = IIf(IsDBNull(DsRow.Item("TAN")), "", DsRow.Item("TAN"))
            txtGovtOffice.Text = IIf(IsDBNull(DsRow.Item("OfficeName")), "", DsRow.Item("OfficeName"))
            txtGovtOrgansation.Text = IIf(IsDBNull(DsRow.Item("OrganisationName")), "", DsRow.Item("OrganisationName"))
            txtGovtDept.Text = IIf(IsDBNull(DsRow.Item("DeptName")), "", DsRow.Item("DeptName"))
            txtGovtMinistry.Text = IIf(IsDBNull(DsRow.Item("MinistryName")), "", DsRow.Item("MinistryName"))
            txtGovtPersonResponsible.Text = IIf(IsDBNull(DsRow.Item("Designation1")), "", DsRow.Item("Designation1"))

            ' The column names are used exactly as the table spells them (OffiiceName1 here, and
            ' later Premices, PhonNo, Forener, Kumary1), so a renamed column would raise an error
            ' and stop the load.
            txtSAOffice.Text = IIf(IsDBNull(DsRow.Item("OffiiceName1")), "", DsRow.Item("OffiiceName1"))
            txtSAOrganisation.Text = IIf(IsDBNull(DsRow.Item("OrganisationName1")), "", DsRow.Item("OrganisationName1"))
            txtSAPersonResponsible.Text = IIf(IsDBNull(DsRow.Item("Designation2")), "", DsRow.Item("Designation2"))

            txtCoName.Text = IIf(IsDBNull(DsRow.Item("CompanyName")), "", DsRow.Item("CompanyName"))
            txtCoPersonResponsible.Text = IIf(IsDBNull(DsRow.Item("Designation3")), "", DsRow.Item("Designation3"))

            txtBranchCoName.Text = IIf(IsDBNull(DsRow.Item("CompanyName1")), "", DsRow.Item("CompanyName1"))
            txtBranchCoDivision.Text = IIf(IsDBNull(DsRow.Item("DivisionName")), "", DsRow.Item("DivisionName"))
            txtBranchLocation.Text = IIf(IsDBNull(DsRow.Item("BranchName")), "", DsRow.Item("BranchName"))
            txtBranchPersonResponsible.Text = IIf(IsDBNull(DsRow.Item("Designation4")), "", DsRow.Item("Designation4"))

            txtIndividualLastName.Text = IIf(IsDBNull(DsRow.Item("LastName")), "", DsRow.Item("LastName"))
            txtIndividualFirstName.Text = IIf(IsDBNull(DsRow.Item("FirstName")), "", DsRow.Item("FirstName"))
            txtIndividualMiddleName.Text = IIf(IsDBNull(DsRow.Item("MiddleName")), "", DsRow.Item("MiddleName"))

            txtBussLastName.Text = IIf(IsDBNull(DsRow.Item("LastName1")), "", DsRow.Item("LastName1"))
            txtBussMiddleName.Text = IIf(IsDBNull(DsRow.Item("MiddleName1")), "", DsRow.Item("MiddleName1"))
            txtBussFirstName.Text = IIf(IsDBNull(DsRow.Item("FirstName1")), "", DsRow.Item("FirstName1"))
            txtBussLocation.Text = IIf(IsDBNull(DsRow.Item("BranchName1")), "", DsRow.Item("BranchName1"))

            txtFirmName.Text = IIf(IsDBNull(DsRow.Item("Firm")), "", DsRow.Item("Firm"))
            txtFirmBranchName.Text = IIf(IsDBNull(DsRow.Item("BranchOfFirm")), "", DsRow.Item("BranchOfFirm"))
            txtFirmBranchLocation.Text = IIf(IsDBNull(DsRow.Item("BranchName2")), "", DsRow.Item("BranchName2"))

            txtFlat.Text = IIf(IsDBNull(DsRow.Item("Flat")), "", DsRow.Item("Flat"))
            txtPremises.Text = IIf(IsDBNull(DsRow.Item("Premices")), "", DsRow.Item("Premices"))
            txtRoad.Text = IIf(IsDBNull(DsRow.Item("Road")), "", DsRow.Item("Road"))
            txtArea.Text = IIf(IsDBNull(DsRow.Item("Area")), "", DsRow.Item("Area"))
            txtCity.Text = IIf(IsDBNull(DsRow.Item("Town")), "", DsRow.Item("Town"))
            ' Unlike the text boxes, the state combo is only set when the stored state is not
            ' blank. A blank or null state leaves cboState showing whatever it had before and does
            ' not clear it.
            If IIf(IsDBNull(DsRow.Item("State")), "", DsRow.Item("State")) <> "" Then
                cboState.Text = IIf(IsDBNull(DsRow.Item("State")), "", DsRow.Item("State"))
            End If
            ' PIN, STD and phone values are shown as their text form, so any leading zeros depend
            ' on how the column stores them.
            txtPIN.Text = IIf(IsDBNull(DsRow.Item("PINCode")), "", DsRow.Item("PINCode"))
            txtSTDNo.Text = IIf(IsDBNull(DsRow.Item("STDCode")), "", DsRow.Item("STDCode"))
            txtTelNo.Text = IIf(IsDBNull(DsRow.Item("PhonNo")), "", DsRow.Item("PhonNo"))
            txtEmail1.Text = IIf(IsDBNull(DsRow.Item("eMAIL1")), "", DsRow.Item("eMAIL1"))
            txtEmail2.Text = IIf(IsDBNull(DsRow.Item("eMAIL2")), "", DsRow.Item("eMAIL2"))
            txtPAN.Text = IIf(IsDBNull(DsRow.Item("PAN")), "", DsRow.Item("PAN"))
            txtTAN1.Text = IIf(IsDBNull(DsRow.Item("TAN1")), "", DsRow.Item("TAN1"))
            txtTAN2.Text = IIf(IsDBNull(DsRow.Item("TAN2")), "", DsRow.Item("TAN2"))
            txtTAN3.Text = IIf(IsDBNull(DsRow.Item("TAN3")), "", DsRow.Item("TAN3"))
            txtTAN4.Text = IIf(IsDBNull(DsRow.Item("TAN4")), "", DsRow.Item("TAN4"))

            txtVerificationName.Text = IIf(IsDBNull(DsRow.Item("Name")), "", DsRow.Item("Name"))
            txtVerificationCapacity.Text = IIf(IsDBNull(DsRow.Item("Capacity")), "", DsRow.Item("Capacity"))
            ' The Verified column goes into the day box as its plain converted text, with no
            ' formatting applied here.
            txtVerificationDay.Text = IIf(IsDBNull(DsRow.Item("Verified")), "", DsRow.Item("Verified"))
            txtPlace.Text = IIf(IsDBNull(DsRow.Item("at")), "", DsRow.Item("at"))


            ' A flag counts as set only if its value's text is exactly "1". An integer 1 or the
            ' text "1" ticks the box, while DBNull (turned into ""), 0, "01", " 1" or a Boolean
            ' True (text "True") leave it unticked. Both branches assign, so a tick left over from
            ' an earlier record is always cleared.
            If IIf(IsDBNull(DsRow.Item("chk1")), "", DsRow.Item("chk1")).ToString = "1" Then
                chk1.Checked = True
            Else
                chk1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chk2")), "", DsRow.Item("chk2")).ToString = "1" Then
                chk2.Checked = True
            Else
                chk2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chk3")), "", DsRow.Item("chk3")).ToString = "1" Then
                chk3.Checked = True
            Else
                chk3.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chk4")), "", DsRow.Item("chk4")).ToString = "1" Then
                chk4.Checked = True
            Else
                chk4.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chk5")), "", DsRow.Item("chk5")).ToString = "1" Then
                chk5.Checked = True
            Else
                chk5.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chk6")), "", DsRow.Item("chk6")).ToString = "1" Then
                chk6.Checked = True
            Else
                chk6.Checked = False
            End If

            ' The lettered columns chkA to chkH each drive one deductor-category check box, in the
            ' order central government, statutory body, company, company branch, individual,
            ' individual with business, firm and firm branch.
            If IIf(IsDBNull(DsRow.Item("chkA")), "", DsRow.Item("chkA")).ToString = "1" Then
                chkDeductorCG.Checked = True
            Else
                chkDeductorCG.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkB")), "", DsRow.Item("chkB")).ToString = "1" Then
                chkDeductorStatutory.Checked = True
            Else
                chkDeductorStatutory.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkC")), "", DsRow.Item("chkC")).ToString = "1" Then
                chkDeductorCompany.Checked = True
            Else
                chkDeductorCompany.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkD")), "", DsRow.Item("chkD")).ToString = "1" Then
                chkDeductorCoBranch.Checked = True
            Else
                chkDeductorCoBranch.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkE")), "", DsRow.Item("chkE")).ToString = "1" Then
                chkDeductorIndividual.Checked = True
            Else
                chkDeductorIndividual.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkF")), "", DsRow.Item("chkF")).ToString = "1" Then
                chkDeductorIndividualBuss.Checked = True
            Else
                chkDeductorIndividualBuss.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkG")), "", DsRow.Item("chkG")).ToString = "1" Then
                chkDeductorFirm.Checked = True
            Else
                chkDeductorFirm.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkH")), "", DsRow.Item("chkH")).ToString = "1" Then
                chkDeductorFirmBranch.Checked = True
            Else
                chkDeductorFirmBranch.Checked = False
            End If

            ' The column names do not follow the control numbering. chkCentralGov feeds box 1,
            ' chkLocalAut1 feeds box 2, chkStateGov feeds box 3 and chkLocalAut2 feeds box 4, so
            ' keep this pairing when editing either side.
            If IIf(IsDBNull(DsRow.Item("chkCentralGov")), "", DsRow.Item("chkCentralGov")).ToString = "1" Then
                chkCentralStateGovt1.Checked = True
            Else
                chkCentralStateGovt1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkStateGov")), "", DsRow.Item("chkStateGov")).ToString = "1" Then

                chkCentralStateGovt3.Checked = True
            Else
                chkCentralStateGovt3.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkLocalAut1")), "", DsRow.Item("chkLocalAut1")).ToString = "1" Then
                chkCentralStateGovt2.Checked = True
            Else
                chkCentralStateGovt2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkLocalAut2")), "", DsRow.Item("chkLocalAut2")).ToString = "1" Then
                chkCentralStateGovt4.Checked = True
            Else
                chkCentralStateGovt4.Checked = False
            End If

            ' The statutory and autonomous body flags map to the two chkStatutoryAutonomous boxes
            ' in that order.
            If IIf(IsDBNull(DsRow.Item("StatutoryBody")), "", DsRow.Item("StatutoryBody")).ToString = "1" Then

                chkStatutoryAutonomous1.Checked = True
            Else
                chkStatutoryAutonomous1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("AutonomousBody")), "", DsRow.Item("AutonomousBody")).ToString = "1" Then

                chkStatutoryAutonomous2.Checked = True
            Else
                chkStatutoryAutonomous2.Checked = False
            End If

            ' The four company-type boxes come from GovCentralAct, GovStateAct, OtherComp and
            ' Title1, in that order.
            If IIf(IsDBNull(DsRow.Item("GovCentralAct")), "", DsRow.Item("GovCentralAct")).ToString = "1" Then
                chkCompany1.Checked = True
            Else
                chkCompany1.Checked = False
            End If


            If IIf(IsDBNull(DsRow.Item("GovStateAct")), "", DsRow.Item("GovStateAct")).ToString = "1" Then

                chkCompany2.Checked = True
            Else
                chkCompany2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("OtherComp")), "", DsRow.Item("OtherComp")).ToString = "1" Then

                chkCompany3.Checked = True
            Else
                chkCompany3.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Title1")), "", DsRow.Item("Title1")).ToString = "1" Then

                chkCompany4.Checked = True
            Else
                chkCompany4.Checked = False
            End If

            ' The chkD1 to chkD4 sub-flags refine the company branch category (chkD) and feed the
            ' four company branch and division boxes.
            If IIf(IsDBNull(DsRow.Item("chkD1")), "", DsRow.Item("chkD1")).ToString = "1" Then

                chkCoBranchDivision1.Checked = True
            Else
                chkCoBranchDivision1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkD2")), "", DsRow.Item("chkD2")).ToString = "1" Then

                chkCoBranchDivision2.Checked = True
            Else
                chkCoBranchDivision2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkD3")), "", DsRow.Item("chkD3")).ToString = "1" Then

                chkCoBranchDivision3.Checked = True
            Else
                chkCoBranchDivision3.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkD4")), "", DsRow.Item("chkD4")).ToString = "1" Then

                chkCoBranchDivision4.Checked = True
            Else
                chkCoBranchDivision4.Checked = False
            End If

            ' The chkE1 and chkE2 sub-flags belong to the individual category (chkE) and feed its
            ' two HUF boxes.
            If IIf(IsDBNull(DsRow.Item("chkE1")), "", DsRow.Item("chkE1")).ToString = "1" Then

                chkIndividualHUF1.Checked = True
            Else
                chkIndividualHUF1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkE2")), "", DsRow.Item("chkE2")).ToString = "1" Then

                chkIndividualHUF2.Checked = True
            Else
                chkIndividualHUF2.Checked = False
            End If

            ' The Shri, Smt and Kumari columns each tick their own prefix box. Nothing here checks
            ' that only one is set, so the form shows whatever combination is stored.
            If IIf(IsDBNull(DsRow.Item("Shri")), "", DsRow.Item("Shri")).ToString = "1" Then

                chkIndividualPrefixTick1.Checked = True
            Else
                chkIndividualPrefixTick1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Smt")), "", DsRow.Item("Smt")).ToString = "1" Then

                chkIndividualPrefixTick2.Checked = True
            Else
                chkIndividualPrefixTick2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Kumari")), "", DsRow.Item("Kumari")).ToString = "1" Then

                chkIndividualPrefixTick3.Checked = True
            Else
                chkIndividualPrefixTick3.Checked = False
            End If

            ' The prefix flags for the individual-with-business section use the suffixed columns
            ' Shri1, Smt1 and Kumary1.
            If IIf(IsDBNull(DsRow.Item("Shri1")), "", DsRow.Item("Shri1")).ToString = "1" Then

                chkIndividualBranchPrefixTick1.Checked = True
            Else
                chkIndividualBranchPrefixTick1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Smt1")), "", DsRow.Item("Smt1")).ToString = "1" Then

                chkIndividualBranchPrefixTick2.Checked = True
            Else
                chkIndividualBranchPrefixTick2.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Kumary1")), "", DsRow.Item("Kumary1")).ToString = "1" Then

                chkIndividualBranchPrefixTick3.Checked = True
            Else
                chkIndividualBranchPrefixTick3.Checked = False
            End If

            ' The chkF1 and chkF2 sub-flags belong to the individual-with-business category
            ' (chkF).
            If IIf(IsDBNull(DsRow.Item("chkF1")), "", DsRow.Item("chkF1")).ToString = "1" Then

                chkIndividualHUFBranch1.Checked = True
            Else
                chkIndividualHUFBranch1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("chkF2")), "", DsRow.Item("chkF2")).ToString = "1" Then

                chkIndividualHUFBranch2.Checked = True
            Else
                chkIndividualHUFBranch2.Checked = False
            End If

            ' Each nationality column has its own box, so both Indian and Forener can be ticked or
            ' both left clear, just as stored.
            If IIf(IsDBNull(DsRow.Item("Indian")), "", DsRow.Item("Indian")).ToString = "1" Then

                chkNationality1.Checked = True
            Else
                chkNationality1.Checked = False
            End If

            If IIf(IsDBNull(DsRow.Item("Forener")), "", DsRow.Item("Forener")).ToString = "1" Then

                chkNationality2.Checked = True
            Else
                chkNationality2.Checked = False
            End If



        End If
' Both the normal path and the error handler leave through this label, so this single exit point
' serves both.
L0:
        Exit Sub
L1:
        ' The message names the form and method and then adds the runtime error text. It is shown
        ' as an information box, and nothing is written anywhere else.
        MsgBox("Error at frmTANDataCorrectionForm : LoadTANCorrection() " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and goes to the exit. The form stays open with whatever
        ' values were set before the failure.
        Resume L0
    End Sub
End Class
