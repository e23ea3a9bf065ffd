' Handles the Form 15CB screen's saved-record list, its delete and preview buttons, and the
' accountant master panel. Picking a saved entry puts its ID in lblID, which the delete button
' then uses. Picking an accountant copies that accountant's row into the text fields. The master
' panel is filled into a spreadsheet grid by LoadCAMaster and written back by
' btnSaveCAMaster_Click. That only works because both rely on the same column order. Preview
' stores any margins the user changed, builds a Crystal report, applies A4 paper and the margins,
' and shows it in frmPreview.
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Launches the utility that sits beside the executable. If the file is missing, nothing
    ''' happens. Any error is shown in a message box and the handler then exits through ErrHandler.
    ''' </summary>
    Private Sub btnDSC_Click(sender As Object, e As EventArgs) Handles btnDSC.Click
        On Error GoTo Err_1
        If File.Exists(Application.StartupPath & "\DSC_MGMT_UTILITY.jar") = True Then
            ' Passing a .jar path opens it with whatever program the system associates with that
            ' file type, not as a .NET process.
            System.Diagnostics.Process.Start((Application.StartupPath & "\DSC_MGMT_UTILITY.jar"))
        End If
ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : btnDSC_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Copies the ID of the chosen saved entry into lblID and loads that entry. btnDeleteForm_Click
    ''' later reads the same lblID.
    ''' </summary>
    Private Sub cboList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboList.SelectedIndexChanged
        If cboList.SelectedIndex = -1 Then
            Exit Sub
        End If
        ' Selection changes that fire while blnFormLoad is set are ignored, so filling the combo
        ' does not trigger a load.
        If blnFormLoad = True Then
            Exit Sub
        End If
        ' A bound row whose display text is not resolved shows its type name, so that text is
        ' treated as no real selection.
        If cboList.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        If cboList.Text = "" Then
            Exit Sub
        End If
        ' Each item is a bound row, and its first column is the record ID.
        lblID.Text = cboList.Items(cboList.SelectedIndex)(0).ToString()
        Call LoadForm15CB()
    End Sub

    ''' <summary>
    ''' Every button on this form swaps images the same way: it takes Image from
    ''' frmAssesseeIndex.btnImage on hover and BackgroundImage from it on leave. Changing that
    ''' shared control restyles every button at once.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDSC_MouseHover(sender As Object, e As EventArgs) Handles btnDSC.MouseHover
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDSC_MouseLeave(sender As Object, e As EventArgs) Handles btnDSC.MouseLeave
        btnDSC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateXML_MouseHover(sender As Object, e As EventArgs) Handles btnGenerateXML.MouseHover
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateXML_MouseLeave(sender As Object, e As EventArgs) Handles btnGenerateXML.MouseLeave
        btnGenerateXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportXML_MouseHover(sender As Object, e As EventArgs) Handles btnImportXML.MouseHover
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportXML_MouseLeave(sender As Object, e As EventArgs) Handles btnImportXML.MouseLeave
        btnImportXML.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnMaster_MouseHover(sender As Object, e As EventArgs) Handles btnMaster.MouseHover
        btnMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnMaster_MouseLeave(sender As Object, e As EventArgs) Handles btnMaster.MouseLeave
        btnMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(sender As Object, e As EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(sender As Object, e As EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnRefreshList_MouseHover(sender As Object, e As EventArgs) Handles btnRefreshList.MouseHover
        btnRefreshList.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnRefreshList_MouseLeave(sender As Object, e As EventArgs) Handles btnRefreshList.MouseLeave
        btnRefreshList.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnUploadForm_MouseHover(sender As Object, e As EventArgs) Handles btnUploadForm.MouseHover
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnUploadForm_MouseLeave(sender As Object, e As EventArgs) Handles btnUploadForm.MouseLeave
        btnUploadForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateData_MouseHover(sender As Object, e As EventArgs) Handles btnValidateData.MouseHover
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnValidateData_MouseLeave(sender As Object, e As EventArgs) Handles btnValidateData.MouseLeave
        btnValidateData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnValidateXml_MouseHover(sender As Object, e As EventArgs) Handles btnValidateXml.MouseHover
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnValidateXml_MouseLeave(sender As Object, e As EventArgs) Handles btnValidateXml.MouseLeave
        btnValidateXml.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtAccountantState_Enter(sender As Object, e As EventArgs) Handles txtAccountantState.Enter
        ' Selecting all text on entry lets typing replace the old state instead of appending to
        ' it.
        txtAccountantState.SelectAll()
    End Sub

    ''' <summary>
    ''' Deletes the saved Form 15CB record whose ID is in lblID, but only after the user confirms,
    ''' then calls FillCombo.
    ''' </summary>
    Private Sub btnDeleteForm_Click(sender As Object, e As EventArgs) Handles btnDeleteForm.Click
        Dim strSQL As String

        On Error GoTo Err_1
        ' An empty lblID means no saved entry has been picked, so there is nothing to delete.
        If lblID.Text = "" Then
            Exit Sub
        End If

        If MsgBox("Do you want to delete Form No. 15CB information for " & cboList.Text & "?", _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GalreRen e-TDS - Form No. 49A") = MsgBoxResult.Yes Then

            ' Str converts the text to a number and adds a leading space for positive values. For
            ' example, lblID "12" gives "Where ID =  12 ". Text that is not numeric raises an
            ' error, which goes to Err_1 before any SQL runs.
            strSQL = "DELETE FROM TDS_Form15CBNew Where ID = " & Str(lblID.Text) & " "
            ' Every query in this file is preceded by CheckDatabaseConnection.
            Call DataGateway.CheckDatabaseConnection()
            Call RunSql(strSQL)
            MsgBox("Deleted Successfully", MsgBoxStyle.Information)
            Call FillCombo()
        End If
ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : btnDeleteForm_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        ' Either margin box being edited sets blnMarginChange, so the next preview stores the new
        ' margins through AddUpdateMargin.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub btnCancelCAMaster_Click(sender As Object, e As EventArgs) Handles btnCancelCAMaster.Click
        ' Only hides the panel. Grid edits are not saved and are replaced when btnMaster_Click
        ' calls LoadCAMaster again.
        grpCAMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the accountant text fields from the TDS_AccountantMaster row whose ID is in the first
    ''' column of the selected item.
    ''' </summary>
    Private Sub cboAccountantName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAccountantName.SelectedIndexChanged
        Dim strSQL As String
        Dim strID As String
        Dim objRow As DataRow
        Dim objTable As New DataTable

        On Error GoTo Err_1
        If cboAccountantName.SelectedIndex = -1 Then
            Exit Sub
        End If
        If blnFormLoad = True Then
            Exit Sub
        End If
        If cboAccountantName.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        If cboAccountantName.Text = "" Then
            Exit Sub
        End If

        strSQL = ""
        strID = cboAccountantName.Items(cboAccountantName.SelectedIndex)(0).ToString
        ' Val returns 0 for blank or non-numeric text, so such items stop here before any query
        ' runs.
        If Val(strID) <= 0 Then
            Exit Sub
        End If

        Call DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_AccountantMaster Where ID =" & strID
        objTable = GetTable(strSQL)
        ' If no row matches, the fields keep whatever they showed before.
        If objTable.Rows.Count <= 0 Then
            Exit Sub
        End If

        objRow = objTable.Rows(0)
        txtAccountantName.Text = objRow("AccountantName").ToString
        txtFirmName.Text = objRow("FirmName").ToString
        txtAccountantFlat.Text = objRow("Flat").ToString
        txtAccountantPremises.Text = objRow("Premises").ToString
        txtAccountantRoad.Text = objRow("Road").ToString
        txtAccountantArea.Text = objRow("Area").ToString
        txtAccountantCity.Text = objRow("City").ToString
        txtAccountantState.Text = objRow("AccountantState").ToString
        ' A country that is not in the list clears the combo, so a previous accountant's country
        ' is not left on screen.
        If cboAccountantCountry.Items.Contains(objRow("Country").ToString) = True Then
            cboAccountantCountry.Text = objRow("Country").ToString
        Else
            cboAccountantCountry.SelectedIndex = -1
        End If

        txtAccountantPIN.Text = objRow("PIN").ToString
        txtMembershipNumber.Text = objRow("MembershipNo").ToString
        txtRegistrationNumber.Text = objRow("RegistrationNo").ToString
        txtCAUserID.Text = objRow("CAUserID").ToString
        txtCAPAN.Text = objRow("CAPAN").ToString
        ' A stored value that is not a date resets the mask to its blank pattern. For example, an
        ' empty CADOB gives "__/__/____".
        If IsDate(objRow("CADOB").ToString) = True Then
            mskCADOB.Text = objRow("CADOB").ToString
        Else
            mskCADOB.Text = "__/__/____"
        End If
        txtCAPassword.Text = objRow("CAPassword").ToString
ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : btnDeleteForm_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler

    End Sub

    ''' <summary>
    ''' Writes the grid back to TDS_AccountantMaster. All rows are loaded first. Grid rows with ID 0
    ''' become new rows, and rows with a known ID are edited in place. UpdateDataSet then receives
    ''' the same query together with the changed table.
    ''' </summary>
    Private Sub btnSaveCAMaster_Click(sender As Object, e As EventArgs) Handles btnSaveCAMaster.Click
        Dim strSQL As String
        Dim objTable As New DataTable
        Dim objRow As DataRow
        Dim lngID As Integer
        Dim intRowCount As Integer

        On Error GoTo Err_1
        strSQL = ""
        Call DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_AccountantMaster Order by ID"
        objTable = GetTable(strSQL)

        ' The loop stops at the sheet's NonEmptyRowCount, so the blank rows padded after the data
        ' are not visited past that count.
        For intRowCount = 0 To sprCAMaster_Sheet1.NonEmptyRowCount - 1 Step 1
            ' A blank ID cell gives Val 0. Anything typed into the padded blank rows is therefore
            ' treated as a new accountant.
            lngID = CInt(Val(sprCAMaster_Sheet1.Cells(intRowCount, 0).Value))

            '~~> We will first append new row in the table
            If lngID = 0 Then
                objRow = objTable.NewRow
            Else
                ' If the ID is not in the loaded table, indexing the empty result raises an error.
                ' Err_1 then handles it before UpdateDataSet, so nothing from this click is saved.
                objRow = objTable.Select("ID=" & lngID.ToString)(0)
            End If
            ' Cell indexes 1 to 16 follow the column order of the SELECT in LoadCAMaster. Index 0
            ' is ID.
            objRow("AccountantName") = sprCAMaster_Sheet1.Cells(intRowCount, 1).Text.Trim 'Name
            objRow("FirmName") = sprCAMaster_Sheet1.Cells(intRowCount, 2).Text.Trim 'Firm Name
            objRow("Flat") = sprCAMaster_Sheet1.Cells(intRowCount, 3).Text.Trim 'Flat
            objRow("Premises") = sprCAMaster_Sheet1.Cells(intRowCount, 4).Text.Trim 'Premises
            objRow("Road") = sprCAMaster_Sheet1.Cells(intRowCount, 5).Text.Trim 'Road
            objRow("Area") = sprCAMaster_Sheet1.Cells(intRowCount, 6).Text.Trim 'Area
            objRow("City") = sprCAMaster_Sheet1.Cells(intRowCount, 7).Text.Trim 'City
            objRow("AccountantState") = sprCAMaster_Sheet1.Cells(intRowCount, 8).Text.Trim 'State
            objRow("Country") = sprCAMaster_Sheet1.Cells(intRowCount, 9).Text.Trim 'Country
            objRow("PIN") = sprCAMaster_Sheet1.Cells(intRowCount, 10).Text.Trim 'PIN
            objRow("MembershipNo") = sprCAMaster_Sheet1.Cells(intRowCount, 11).Text 'Membership Number
            objRow("RegistrationNo") = sprCAMaster_Sheet1.Cells(intRowCount, 12).Text 'Registration Number
            objRow("CAUserID") = sprCAMaster_Sheet1.Cells(intRowCount, 13).Text.Trim 'CAUserID
            objRow("CAPAN") = sprCAMaster_Sheet1.Cells(intRowCount, 14).Text.Trim 'CAPAN
            objRow("CADOB") = sprCAMaster_Sheet1.Cells(intRowCount, 15).Text.Trim 'CADOB
            objRow("CAPassword") = sprCAMaster_Sheet1.Cells(intRowCount, 16).Text.Trim 'CAPassword

            ' Existing rows already belong to objTable, so only rows created by NewRow are added.
            If lngID = 0 Then
                objTable.Rows.Add(objRow)
            End If
        Next intRowCount

        UpdateDataSet(strSQL, objTable)
        ' The panel is hidden only after a successful update. On an error it stays open with the
        ' user's edits.
        grpCAMaster.Visible = False

ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : btnSaveCAMaster_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    ''' <summary>
    ''' Binds every accountant row to the master grid. The explicit column list fixes the column
    ''' positions that btnSaveCAMaster_Click reads back by index.
    ''' </summary>
    Private Sub LoadCAMaster()
        Dim strSQL As String
        Dim objTable As New DataTable

        On Error GoTo Err_1
        strSQL = ""
        Call DataGateway.CheckDatabaseConnection()
        strSQL = "Select ID,AccountantName,FirmName,Flat,Premises,Road,Area,City,AccountantState,Country,PIN,MembershipNo,RegistrationNo,CAUserID,CAPAN,CADOB,CAPassword From TDS_AccountantMaster Order by ID"

        objTable = GetTable(strSQL)

        ' Setting RowCount to 0 first discards rows left from the last load before the sheet is
        ' sized and rebound.
        sprCAMaster_Sheet1.RowCount = 0
        sprCAMaster_Sheet1.RowCount = 10

        sprCAMaster_Sheet1.DataSource = objTable

        '~~> Add some blank rows at the end
        sprCAMaster_Sheet1.RowCount += 5
ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : LoadCAMaster " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

    Private Sub btnRefreshList_Click(sender As Object, e As EventArgs) Handles btnRefreshList.Click
        ' Calls FillComboAccountant, the only call made here, so the accountant list can be
        ' refilled on demand.
        Call FillComboAccountant()
    End Sub

    Private Sub btnMaster_Click(sender As Object, e As EventArgs) Handles btnMaster.Click
        ' The panel is shown in front with a fixed position and size, then refilled from the
        ' database each time it opens.
        grpCAMaster.Visible = True
        grpCAMaster.BringToFront()
        grpCAMaster.Left = 14
        grpCAMaster.Top = 174
        grpCAMaster.Width = 946
        grpCAMaster.Height = 350
        Call LoadCAMaster()
    End Sub

    ''' <summary>
    ''' Builds the Form 15CB report and shows it in frmPreview. A license check comes first, then
    ''' changed margins are stored, then the report is loaded and populated, paper and margins are
    ''' applied, and finally it is shown.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim objAdview As PageMargins

        On Error GoTo Err_1
        ' The check only runs when blnETDSStandard is False and the license type is LIC_VERSION.
        ' Even then, only the ETDS_STANDARD product is stopped. Other products continue to the
        ' preview.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If
        '~~> Margins Change
        If blnMarginChange = True Then
            ' The margins are stored under the key "Form15CBNew" as Short values. Val returns 0
            ' for blank boxes.
            AddUpdateMargin("Form15CBNew", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ReportToView = Nothing
        ' A fresh ReportDocument is created on every preview. Populate15CB runs after Load and
        ' before paper size and margins are set.
        ReportToView = New ReportDocument
        ' The path is relative to the startup folder. A missing report file raises an error, which
        ' Err_1 reports.
        ReportToView.Load(Application.StartupPath & "\Reports\Form15CBNew.rpt", OpenReportMethod.OpenReportByDefault)

        Call Populate15CB()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        '~~> Margins Change
        objAdview.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        ' Each box value is multiplied by 56.7 and rounded by CInt. For example, "10" gives 567
        ' and a blank box gives 0. Right and bottom stay at zero because this structure is a fresh
        ' local value.
        objAdview.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(objAdview)

        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        ' Show is non-modal, so this form stays usable while the preview is open.
        frmPreview.Show()

ErrHandler:
        Exit Sub
Err_1:
        MsgBox("Error at frmForm15CBNew : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ErrHandler
    End Sub

End Class
