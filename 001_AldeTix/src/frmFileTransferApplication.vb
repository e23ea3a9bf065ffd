''' <summary>
''' Lets the user fill in and print an application letter for moving an assessee's file from one tax
''' ward or office to another. On load the fields are pre-filled from the open frmAssesseeIndex
''' form, and saved page margins are read into txtLeft and txtTop. Preview and Print both load the
''' same Crystal report into the shared ReportToView and copy the text boxes into it through
''' PopulateFTAPreview. They then apply A4 paper and the margins before handing the report to
''' frmPreview or frmPrint. A margin edited in the boxes is saved under the "FileTransferApp" key
''' the next time the report is built.
''' </summary>
Public Class frmFileTransferApplication

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Marks that txtLeft or txtTop was edited since Load. It is set by their TextChanged handlers
    ''' and read before each build, so unchanged margins are never written back.
    ''' </summary>
    Private blnMarginChange As Boolean

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim Pagemrgn As CrystalDecisions.Shared.PageMargins
        ' And does not short-circuit, so both tests always run. Only the standard product under a
        ' licensed version is stopped; every other product falls through to build the report.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            ' Val reads only the leading number, so "12mm" saves 12 and non-numeric text saves 0.
            AddUpdateMargin("FileTransferApp", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' The report object is shared with other forms, so each click replaces it with a fresh
        ' document rather than reusing one already filled.
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\FileTransferApp.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' The fields are filled after Load, because the text objects being set belong to the
        ' loaded template.
        PopulateFTAPreview()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' The margin is scaled by 56.7 and rounded by CInt, so 10 becomes 567 and empty text
        ' becomes 0. Right and bottom keep the structure's defaults because only these two fields
        ' are assigned.
        Pagemrgn.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Pagemrgn.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(Pagemrgn)
        ' The viewer takes the same shared document, so it shows exactly what was prepared above.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmFileTransferApplication : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Any failure shows the message and then resumes at L0 to leave, so a half-built report
        ' stays in ReportToView.
        Resume L0
    End Sub
    Private Sub PopulateFTAPreview()
        ' Each SetCrText call is independent: an error in one is skipped and the remaining fields
        ' are still set.
        On Error Resume Next
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtAddress", txtAddress.Text)
        SetCrText(ReportToView, "txtITDepartment", txtITDepartment.Text)
        SetCrText(ReportToView, "txtAssesseeName", txtAssesseeName.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtTransferFrom", txtFileTransferFrom.Text)
        SetCrText(ReportToView, "txtTransferTo", txtFileTransferTo.Text)
        SetCrText(ReportToView, "txtShiftedFrom", txtShiftedFrom.Text)
        SetCrText(ReportToView, "txtShiftedTo", txtShiftedTo.Text)
        SetCrText(ReportToView, "txtWard1", txtWard1.Text)
        SetCrText(ReportToView, "txtITOffice", txtITOffice.Text)
        SetCrText(ReportToView, "txtITCommissioner", txtITCommissioner.Text)
        SetCrText(ReportToView, "txtWard2", txtWard2.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        ' Only a value that IsDate accepts reaches the report. Otherwise the box is cleared and
        ' the template's own date field is left untouched.
        If IsDate(txtCurrDate.Text) Then
            SetCrText(ReportToView, "txtCurrDate", txtCurrDate.Text)
        Else
            txtCurrDate.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Every GotFocus handler below selects the whole text, so typing replaces the pre-filled value
    ''' instead of appending to it.
    ''' </summary>
    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub

    Private Sub txtITDepartment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtITDepartment.GotFocus
        txtITDepartment.SelectAll()
    End Sub

    Private Sub txtAssesseeName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssesseeName.GotFocus
        txtAssesseeName.SelectAll()
    End Sub

    Private Sub txtPAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    Private Sub txtFileTransferFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileTransferFrom.GotFocus
        txtFileTransferFrom.SelectAll()
    End Sub

    Private Sub txtFileTransferTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFileTransferTo.GotFocus
        txtFileTransferTo.SelectAll()
    End Sub

    Private Sub txtShiftedFrom_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftedFrom.GotFocus
        txtShiftedFrom.SelectAll()
    End Sub

    Private Sub txtShiftedTo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShiftedTo.GotFocus
        txtShiftedTo.SelectAll()
    End Sub

    Private Sub txtWard1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWard1.GotFocus
        txtWard1.SelectAll()
    End Sub

    Private Sub txtWard2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWard2.GotFocus
        txtWard2.SelectAll()
    End Sub

    Private Sub txtITOffice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtITOffice.GotFocus
        txtITOffice.SelectAll()
    End Sub

    Private Sub txtITCommissioner_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtITCommissioner.GotFocus
        txtITCommissioner.SelectAll()
    End Sub

    Private Sub txtPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtCurrDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCurrDate.GotFocus
        txtCurrDate.SelectAll()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim Pagemrgn As CrystalDecisions.Shared.PageMargins
        ' Same license gate as Preview, with the same fall-through for other products.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If blnMarginChange = True Then
            AddUpdateMargin("FileTransferApp", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\FileTransferApp.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' The setup matches Preview step for step, so a change to one should be mirrored in the
        ' other.
        PopulateFTAPreview()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Pagemrgn.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Pagemrgn.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(Pagemrgn)
        ' No ReportSource is set here; the prepared document is left in ReportToView for frmPrint
        ' to use.
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmLetterOfAuthority : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub frmFileTransferApplication_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These Short locals are passed to GetMargin and stay 0 unless it changes them.
        Dim intLeft As Short
        Dim intTop As Short
        On Error GoTo L1
        ' Styling is copied from frmAssesseeIndex, so that form must already exist and hold
        ' btnImage's images.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Panel3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel3.BackgroundImageLayout = ImageLayout.Stretch
        ' Panel1 is widened to Panel3 so the two panels line up.
        Panel1.Width = Panel3.Width
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        GetMargin("FileTransferApp", intLeft, intTop)
        ' Setting these boxes fires their TextChanged handlers, which raise blnMarginChange.
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        ' The flag is cleared after the two boxes are set, so loading saved margins is not
        ' mistaken for a user edit and written back on the first print.
        blnMarginChange = False
        FillFromMaster()
        ' The assessee name is appended to the designer title on each Load.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmFileTransferApplication : frmFileTransferApplication_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies the assessee's details from the index form into the letter fields. Both the name and
    ''' assessee-name boxes get the prefix and name joined by a space.
    ''' </summary>
    Private Sub FillFromMaster()
        txtName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            ' The address is appended to whatever txtAddress already holds, rather than replacing
            ' it.
            txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtFlat.Text & ", "
        End If
        txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtPremises.Text
        ' For Flat "12", Premises "Rose Villa", City "Pune", District "Pune" this gives "12, Rose
        ' Villa, Pune, Pune". With Flat and Premises both empty, no comma is added and the result
        ' is just "Pune, Pune".
        If txtAddress.Text <> "" Then
            txtAddress.Text = txtAddress.Text & ", "
        End If
        txtAddress.Text = txtAddress.Text & frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        txtAssesseeName.Text = frmAssesseeIndex.txtPrefix.Text & " " & strAssesseeName
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtWard1.Text = frmAssesseeIndex.cboWard.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' Today's date is written as day/month/year; PopulateFTAPreview later passes it to the
        ' report only if IsDate accepts it.
        txtCurrDate.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ' Hovering shows btnImage's foreground Image as the button background. MouseLeave restores
        ' the normal background, and the same pair repeats for each button.
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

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

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing discards the form's edits. Margins reach storage only through a Preview or Print
        ' click made after an edit.
        Me.Close()
    End Sub
End Class
