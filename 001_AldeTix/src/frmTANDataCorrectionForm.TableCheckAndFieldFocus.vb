' Manages the TAN correction form's pending-record picker, its storage table and small input
' niceties. Picking an entry in cboPendingPAN copies the entry's first column into lblID and then
' calls LoadTANCorrection. CheckTableForTANCorrection makes sure the TDS_TANCorrection table
' exists, using SQL Server or MySQL syntax depending on blnIsMySql. The remaining handlers swap
' button images on hover, select a text box's contents on entry, and raise blnMarginChange when
' either margin box is edited.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every index change, including ones caused by rebinding or clearing the list, so it
    ''' filters out states where no real row is selected before loading anything.
    ''' </summary>
    Private Sub cboPendingPAN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPendingPAN.SelectedIndexChanged
        ' An index of -1 means nothing is selected, for example right after the list is cleared.
        ' Exiting here avoids reading Items(-1).
        If cboPendingPAN.SelectedIndex = -1 Then Exit Sub
        ' While the combo is being bound, Text can show the DataRowView's ToString value instead
        ' of a display value. Skipping that case keeps a load from firing during binding.
        If cboPendingPAN.Text = "System.Data.DataRowView" Then Exit Sub
        ' Blank text is also ignored, so only a visible, non-empty choice reaches the load.
        If cboPendingPAN.Text <> "" Then
            ' Indexing the selected item with (0) reads its first column through late binding.
            ' lblID is set before LoadTANCorrection runs, so anything that method reads from the
            ' label already sees the new selection.
            lblID.Text = cboPendingPAN.Items(cboPendingPAN.SelectedIndex)(0).ToString()
            LoadTANCorrection()
        End If
    End Sub
    ''' <summary>
    ''' Creates the correction table on first use and does nothing when it already exists. The two
    ''' branches define the same columns in two SQL dialects, so a column added to one must be added
    ''' to the other.
    ''' </summary>
    Private Sub CheckTableForTANCorrection()
        ' Any runtime error in the checks or DDL jumps to L1. The user then sees a message and the
        ' sub exits instead of throwing to the caller.
        On Error GoTo L1
        Dim SqlStr As String, MyReader As SqlDataReader

        ' One name feeds both dialects and also the SQL Server primary-key constraint name,
        ' PK_TDS_TANCorrection.
        Dim TableName As String = "TDS_TANCorrection"
        ' When blnIsMySql is False, the code takes the SQL Server route, which needs an explicit
        ' existence check before creating the table.
        If blnIsMySql = False Then
            ' Looks up the table by name in sys.Tables. The filter has no schema condition, so a
            ' table with this name in any schema counts as present, while creation below always
            ' targets dbo.
            SqlStr = "Select * from sys.Tables where name ='" & TableName & "'"
            MyReader = Connect.GetReader(SqlStr)
            ' The reader is closed on both paths before anything else runs, so it is not left open
            ' when the CREATE statement is sent.
            If MyReader.HasRows Then
                MyReader.Close()
            Else
                MyReader.Close()
                ' Only ID is NOT NULL. It is a bigint IDENTITY(1,1), so the first row gets 1, the
                ' next 2, and so on, and it is the clustered primary key. Every other column
                ' accepts NULL, so a row can be saved with any subset of fields filled in. Column
                ' names such as OffiiceName1, Premices, Kumary1 and Forener are spelled as they
                ' stand and must be matched exactly by any query that uses them. Name is
                ' nvarchar(max) here.
                SqlStr = "CREATE TABLE [dbo].[" & TableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," &
                   "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](20) NULL,[TAN] [nvarchar](20) NULL,[chk1] [tinyint] NULL," &
                   "[chkA] [tinyint] NULL,[chkB] [tinyint] NULL,[chkC] [tinyint] NULL,[chkD] [tinyint] NULL,[chkE] [tinyint] NULL," &
                   "[chkF] [tinyint] NULL,[chkG] [tinyint] NULL,[chkH] [tinyint] NULL,[chk2] [tinyint] NULL,[chkCentralGov] [tinyint] NULL," &
                   "[chkStateGov] [tinyint] NULL,[chkLocalAut1] [tinyint] NULL,[chkLocalAut2] [tinyint] NULL,[OfficeName] [nvarchar](150) NULL," &
                   "[OrganisationName] [nvarchar](150) NULL,[DeptName] [nvarchar](150) NULL,[MinistryName] [nvarchar](150) NULL,[Designation1] [nvarchar](150) NULL," &
                   "[StatutoryBody] [tinyint] NULL,[AutonomousBody] [tinyint] NULL,[OffiiceName1] [nvarchar](150) NULL,[OrganisationName1] [nvarchar](150) NULL," &
                   "[Designation2] [nvarchar](150) NULL,[GovCentralAct] [tinyint] NULL,[GovStateAct] [tinyint] NULL,[OtherComp] [tinyint] NULL," &
                   "[CompanyName] [nvarchar](150) NULL,[Designation3] [nvarchar](150) NULL,[chkD1] [tinyint] NULL,[chkD2] [tinyint] NULL,[chkD3] [tinyint] NULL," &
                   "[chkD4] [tinyint] NULL,[CompanyName1] [nvarchar](150) NULL,[DivisionName] [nvarchar](150) NULL,[BranchName] [nvarchar](150) NULL," &
                   "[Designation4] [nvarchar](150) NULL,[chkE1] [tinyint] NULL,[chkE2] [tinyint] NULL,[Shri] [tinyint] NULL,[Smt] [tinyint] NULL,[Kumari] [tinyint] NULL," &
                   "[LastName] [nvarchar](150) NULL,[FirstName] [nvarchar](150) NULL,[MiddleName] [nvarchar](150) NULL,[chkF1] [tinyint] NULL,[chkF2] [tinyint] NULL," &
                   "[Shri1] [tinyint] NULL,[Smt1] [tinyint] NULL,[Kumary1] [tinyint] NULL,[LastName1] [nvarchar](150) NULL,[FirstName1] [nvarchar](150) NULL," &
                   "[MiddleName1] [nvarchar](150) NULL,[BranchName1] [nvarchar](150) NULL,[Firm] [nvarchar](150) NULL,[BranchOfFirm] [nvarchar](150) NULL," &
                   "[BranchName2] [nvarchar](150) NULL,[chk3] [tinyint] NULL,[Flat] [nvarchar](150) NULL,[Premices] [nvarchar](150) NULL,[Road] [nvarchar](150) NULL," &
                   "[Area] [nvarchar](150) NULL,[Town] [nvarchar](150) NULL,[State] [nvarchar](150) NULL,[PINCode] [nvarchar](20) NULL,[STDCode] [nvarchar](50) NULL," &
                   "[PhonNo] [nvarchar](20) NULL,[eMAIL1] [nvarchar](150) NULL,[eMAIL2] [nvarchar](150) NULL,[chk4] [tinyint] NULL,[Indian] [tinyint] NULL,[Forener] [tinyint] NULL," &
                   "[chk5] [tinyint] NULL,[PAN] [nvarchar](20) NULL,[chk6] [tinyint] NULL,[TAN1] [nvarchar](20) NULL,[TAN2] [nvarchar](20) NULL,[TAN3] [nvarchar](20) NULL," &
                   "[TAN4] [nvarchar](20) NULL,[Name] [nvarchar](max) NULL,[Capacity] [nvarchar](50) NULL,[Verified] [nvarchar](50) NULL,[Title1] [tinyint] NULL,[Title2] [tinyint] NULL,[at] [nvarchar](50) NULL," &
                   "CONSTRAINT [PK_" & TableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " &
                   "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                ' The CREATE runs only in the branch where the lookup returned no rows.
                Connect.RunSqlResumeNext(SqlStr)
            End If
        Else
            ' MySQL's CREATE TABLE IF NOT EXISTS makes the existence check part of the statement
            ' itself, so this branch needs no reader. ID uses AUTO_INCREMENT in place of IDENTITY,
            ' and Name is nvarchar(1000) instead of nvarchar(max). A value that fits on SQL Server
            ' can therefore be too long here.
            SqlStr = "CREATE TABLE IF NOT EXISTS " & TableName & "" &
                   "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,FY nvarchar(20) NULL,TAN nvarchar(20) NULL,chk1 tinyint NULL," &
                   "chkA tinyint NULL,chkB tinyint NULL,chkC tinyint NULL,chkD tinyint NULL,chkE tinyint NULL,chkF tinyint NULL,chkG tinyint NULL,chkH tinyint NULL," &
                   "chk2 tinyint NULL,chkCentralGov tinyint NULL,chkStateGov tinyint NULL,chkLocalAut1 tinyint NULL,chkLocalAut2 tinyint NULL,OfficeName nvarchar(150) NULL," &
                   "OrganisationName nvarchar(150) NULL,DeptName nvarchar(150) NULL,MinistryName nvarchar(150) NULL,Designation1 nvarchar(150) NULL," &
                   "StatutoryBody tinyint NULL,AutonomousBody tinyint NULL,OffiiceName1 nvarchar(150) NULL,OrganisationName1 nvarchar(150) NULL,Designation2 nvarchar(150) NULL," &
                   "GovCentralAct tinyint NULL,GovStateAct tinyint NULL,OtherComp tinyint NULL,CompanyName nvarchar(150) NULL,Designation3 nvarchar(150) NULL," &
                   "chkD1 tinyint NULL,chkD2 tinyint NULL,chkD3 tinyint NULL,chkD4 tinyint NULL,CompanyName1 nvarchar(150) NULL,DivisionName nvarchar(150) NULL," &
                   "BranchName nvarchar(150) NULL,Designation4 nvarchar(150) NULL,chkE1 tinyint NULL,chkE2 tinyint NULL,Shri tinyint NULL,Smt tinyint NULL,Kumari tinyint NULL," &
                   "LastName nvarchar(150) NULL,FirstName nvarchar(150) NULL,MiddleName nvarchar(150) NULL,chkF1 tinyint NULL,chkF2 tinyint NULL,Shri1 tinyint NULL,Smt1 tinyint NULL," &
                   "Kumary1 tinyint NULL,LastName1 nvarchar(150) NULL,FirstName1 nvarchar(150) NULL,MiddleName1 nvarchar(150) NULL,BranchName1 nvarchar(150) NULL,Firm nvarchar(150) NULL," &
                   "BranchOfFirm nvarchar(150) NULL,BranchName2 nvarchar(150) NULL,chk3 tinyint NULL,Flat nvarchar(150) NULL,Premices nvarchar(150) NULL,Road nvarchar(150) NULL,Area nvarchar(150) NULL," &
                   "Town nvarchar(150) NULL,State nvarchar(150) NULL,PINCode nvarchar(20) NULL,STDCode nvarchar(50) NULL,PhonNo nvarchar(20) NULL,eMAIL1 nvarchar(150) NULL,eMAIL2 nvarchar(150) NULL," &
                   "chk4 tinyint NULL,Indian tinyint NULL,Forener tinyint NULL,chk5 tinyint NULL,PAN nvarchar(20) NULL,chk6 tinyint NULL,TAN1 nvarchar(20) NULL," &
                   "TAN2 nvarchar(20) NULL,TAN3 nvarchar(20) NULL,TAN4 nvarchar(20) NULL,Name nvarchar(1000) NULL,Capacity nvarchar(50) NULL,Verified nvarchar(50) NULL,Title1 tinyint NULL,Title2 tinyint NULL,at nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
            ' This statement is sent every time the sub runs on MySQL. When the table already
            ' exists, the IF NOT EXISTS clause makes it a no-op.
            Connect.RunSqlResumeNext(SqlStr)
        End If
' The normal exit point. Execution must stop here so the success path does not fall into the error
' handler below.
L0:     Exit Sub
' Shows the routine name and the error text in an information box, so failures reach the user
' without ending the program.
L1:     MsgBox("Error at frmTANDataCorrection : CheckTableForTANCorrection " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the pending error and leaves through the normal exit. Without it, the
        ' handler would end with an error still active.
        Resume L0
    End Sub
    ''' <summary>
    ''' The New button only resets the form. Any unsaved changes on screen are discarded without a
    ''' prompt.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetForm()
    End Sub

    ''' <summary>
    ''' All six buttons follow the same pattern. On hover they take frmAssesseeIndex.btnImage.Image,
    ''' and on leave they take that control's BackgroundImage. The two images on that shared control
    ''' therefore act as the highlight and normal skins for every button. Both must be set there, or
    ''' the buttons show no image in the matching state.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    ''' <summary>
    ''' Restores the normal skin. Without this paired handler, a button would keep the hover image
    ''' after the pointer moves off it.
    ''' </summary>
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' The Delete button swaps images the same way as Close, so all the buttons look alike when
    ''' highlighted.
    ''' </summary>
    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' The Preview and Print buttons use the same image pair. A change to the skin on
    ''' frmAssesseeIndex therefore affects them too.
    ''' </summary>
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Every Enter handler from here on selects the whole text of its box when focus arrives.
    ''' Typing then replaces the old value instead of adding to it. A new text box needs its own
    ''' handler of this kind to behave the same way.
    ''' </summary>
    Private Sub txtArea_Enter(sender As Object, e As EventArgs) Handles txtArea.Enter
        txtArea.SelectAll()
    End Sub
    Private Sub txtBranchCoDivision_Enter(sender As Object, e As EventArgs) Handles txtBranchCoDivision.Enter
        txtBranchCoDivision.SelectAll()
    End Sub
    Private Sub txtBranchCoName_Enter(sender As Object, e As EventArgs) Handles txtBranchCoName.Enter
        txtBranchCoName.SelectAll()
    End Sub
    Private Sub txtBranchLocation_Enter(sender As Object, e As EventArgs) Handles txtBranchLocation.Enter
        txtBranchLocation.SelectAll()
    End Sub
    Private Sub txtBranchPersonResponsible_Enter(sender As Object, e As EventArgs) Handles txtBranchPersonResponsible.Enter
        txtBranchPersonResponsible.SelectAll()
    End Sub
    Private Sub txtBussFirstName_Enter(sender As Object, e As EventArgs) Handles txtBussFirstName.Enter
        txtBussFirstName.SelectAll()
    End Sub
    Private Sub txtBussLastName_Enter(sender As Object, e As EventArgs) Handles txtBussLastName.Enter
        txtBussLastName.SelectAll()
    End Sub
    Private Sub txtBussLocation_Enter(sender As Object, e As EventArgs) Handles txtBussLocation.Enter
        txtBussLocation.SelectAll()
    End Sub
    Private Sub txtBussMiddleName_Enter(sender As Object, e As EventArgs) Handles txtBussMiddleName.Enter
        txtBussMiddleName.SelectAll()
    End Sub
    Private Sub txtCity_Enter(sender As Object, e As EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub
    Private Sub txtCoName_Enter(sender As Object, e As EventArgs) Handles txtCoName.Enter
        txtCoName.SelectAll()
    End Sub
    Private Sub txtCoPersonResponsible_Enter(sender As Object, e As EventArgs) Handles txtCoPersonResponsible.Enter
        txtCoPersonResponsible.SelectAll()
    End Sub
    Private Sub txtEmail1_Enter(sender As Object, e As EventArgs) Handles txtEmail1.Enter
        txtEmail1.SelectAll()
    End Sub
    Private Sub txtEmail2_Enter(sender As Object, e As EventArgs) Handles txtEmail2.Enter
        txtEmail2.SelectAll()
    End Sub
    Private Sub txtFirmBranchLocation_Enter(sender As Object, e As EventArgs) Handles txtFirmBranchLocation.Enter
        txtFirmBranchLocation.SelectAll()
    End Sub
    Private Sub txtFirmBranchName_Enter(sender As Object, e As EventArgs) Handles txtFirmBranchName.Enter
        txtFirmBranchName.SelectAll()
    End Sub
    Private Sub txtFirmName_Enter(sender As Object, e As EventArgs) Handles txtFirmName.Enter
        txtFirmName.SelectAll()
    End Sub
    Private Sub txtFlat_Enter(sender As Object, e As EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub
    Private Sub txtGovtDept_Enter(sender As Object, e As EventArgs) Handles txtGovtDept.Enter
        txtGovtDept.SelectAll()
    End Sub
    Private Sub txtGovtMinistry_Enter(sender As Object, e As EventArgs) Handles txtGovtMinistry.Enter
        txtGovtMinistry.SelectAll()
    End Sub
    Private Sub txtGovtOffice_Enter(sender As Object, e As EventArgs) Handles txtGovtOffice.Enter
        txtGovtOffice.SelectAll()
    End Sub
    Private Sub txtGovtOrgansation_Enter(sender As Object, e As EventArgs) Handles txtGovtOrgansation.Enter
        txtGovtOrgansation.SelectAll()
    End Sub
    Private Sub txtGovtPersonResponsible_Enter(sender As Object, e As EventArgs) Handles txtGovtPersonResponsible.Enter
        txtGovtPersonResponsible.SelectAll()
    End Sub
    Private Sub txtIndividualFirstName_Enter(sender As Object, e As EventArgs) Handles txtIndividualFirstName.Enter
        txtIndividualFirstName.SelectAll()
    End Sub
    Private Sub txtIndividualLastName_Enter(sender As Object, e As EventArgs) Handles txtIndividualLastName.Enter
        txtIndividualLastName.SelectAll()
    End Sub
    Private Sub txtIndividualMiddleName_Enter(sender As Object, e As EventArgs) Handles txtIndividualMiddleName.Enter
        txtIndividualMiddleName.SelectAll()
    End Sub
    ''' <summary>
    ''' txtLeft and txtTop also raise the margin flag below. Selecting all their text on entry makes
    ''' it easy to overwrite the margin value.
    ''' </summary>
    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub
    ''' <summary>
    ''' Selecting the PAN and TAN boxes on entry lets a whole identifier be retyped in one go.
    ''' </summary>
    Private Sub txtPAN_Enter(sender As Object, e As EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub
    Private Sub txtPIN_Enter(sender As Object, e As EventArgs) Handles txtPIN.Enter
        txtPIN.SelectAll()
    End Sub
    Private Sub txtPlace_Enter(sender As Object, e As EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub
    Private Sub txtPremises_Enter(sender As Object, e As EventArgs) Handles txtPremises.Enter
        txtPremises.SelectAll()
    End Sub
    Private Sub txtRoad_Enter(sender As Object, e As EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub
    Private Sub txtSAOffice_Enter(sender As Object, e As EventArgs) Handles txtSAOffice.Enter
        txtSAOffice.SelectAll()
    End Sub
    Private Sub txtSAOrganisation_Enter(sender As Object, e As EventArgs) Handles txtSAOrganisation.Enter
        txtSAOrganisation.SelectAll()
    End Sub
    Private Sub txtSAPersonResponsible_Enter(sender As Object, e As EventArgs) Handles txtSAPersonResponsible.Enter
        txtSAPersonResponsible.SelectAll()
    End Sub
    Private Sub txtSTDNo_Enter(sender As Object, e As EventArgs) Handles txtSTDNo.Enter
        txtSTDNo.SelectAll()
    End Sub
    Private Sub txtTAN_Enter(sender As Object, e As EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub
    Private Sub txtTAN1_Enter(sender As Object, e As EventArgs) Handles txtTAN1.Enter
        txtTAN1.SelectAll()
    End Sub
    Private Sub txtTAN2_Enter(sender As Object, e As EventArgs) Handles txtTAN2.Enter
        txtTAN2.SelectAll()
    End Sub
    Private Sub txtTAN3_Enter(sender As Object, e As EventArgs) Handles txtTAN3.Enter
        txtTAN3.SelectAll()
    End Sub
    Private Sub txtTAN4_Enter(sender As Object, e As EventArgs) Handles txtTAN4.Enter
        txtTAN4.SelectAll()
    End Sub
    Private Sub txtTelNo_Enter(sender As Object, e As EventArgs) Handles txtTelNo.Enter
        txtTelNo.SelectAll()
    End Sub
    Private Sub txtTop_Enter(sender As Object, e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub
    ''' <summary>
    ''' The three verification boxes select all their text on entry, the same as the address and
    ''' name boxes.
    ''' </summary>
    Private Sub txtVerificationCapacity_Enter(sender As Object, e As EventArgs) Handles txtVerificationCapacity.Enter
        txtVerificationCapacity.SelectAll()
    End Sub
    Private Sub txtVerificationDay_Enter(sender As Object, e As EventArgs) Handles txtVerificationDay.Enter
        txtVerificationDay.SelectAll()
    End Sub
    Private Sub txtVerificationName_Enter(sender As Object, e As EventArgs) Handles txtVerificationName.Enter
        txtVerificationName.SelectAll()
    End Sub
    ''' <summary>
    ''' Sets blnMarginChange on any change to the left margin, including text set by code as well as
    ''' by typing. Nothing in these handlers clears the flag, so once set it stays True until other
    ''' code resets it.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    ''' <summary>
    ''' The top margin raises the same shared flag. Code reading blnMarginChange cannot tell which
    ''' margin changed, or how many times.
    ''' </summary>
    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
End Class
