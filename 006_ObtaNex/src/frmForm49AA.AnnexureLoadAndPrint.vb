' Loads the saved annexure row for the current Form 49AA entry into the form's boxes, and builds a
' Crystal report from those boxes for preview or printing. LoadAnnexure reads the row through SQL
' Server or MySQL, chosen by TaxPro_TDS.blnIsMySql. Populate49AAAnnexure then copies the box
' values into the report's text objects. The preview and print handlers share Report.ReportToView:
' each reloads the report file, shows only the AnnexD section, and applies A4 paper and margins
' from txtLeft and txtTop. The remaining handlers copy address fields from frmAssesseeIndex and
' swap button images on hover.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm49AA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, both the preview and print handlers store the current left and top margins under
    ''' "Form49AAnnexure" through Report.AddUpdateMargin before building the report.
    ''' </summary>
    Dim blnMarginChange As Boolean

    Private Sub LoadAnnexure()
        On Error GoTo L1

        ' Val reads the leading number of the label text, so "12abc" gives ID49AA=12, and text
        ' with no leading digits gives ID49AA=0.
        Dim strSQL As String = "Select * From TDS_Form_No_49AA_Annexure Where ID49AA=" & Val(lblID.Text)
        ' Holds whichever provider's reader gets opened, typed as IDataReader, so the handler at
        ' L1 can close either one.
        Dim rdrOpen As IDataReader = Nothing
        DataGateway.CheckDatabaseConnection()
        ' Both branches map the same columns to the same controls; only the reader type and the
        ' Connect call differ.
        If TaxPro_TDS.blnIsMySql = False Then
            Dim dtrAnnexure As SqlClient.SqlDataReader
            dtrAnnexure = Connect.GetReader(strSQL)
            rdrOpen = dtrAnnexure

            ' Only the first matching row is used. If no row exists, the boxes keep whatever they
            ' held before.
            If dtrAnnexure.Read = True Then
                ' A NULL column becomes an empty string, so each box gets text rather than an
                ' error.
                txt1Type.Text = IIf(IsDBNull(dtrAnnexure!doctype), "", dtrAnnexure!doctype).ToString
                txt1CertifyingName.Text = IIf(IsDBNull(dtrAnnexure!CertifyingName), "", dtrAnnexure!CertifyingName).ToString
                txt1Capacity.Text = IIf(IsDBNull(dtrAnnexure!Capacity), "", dtrAnnexure!Capacity).ToString
                txt1Place.Text = IIf(IsDBNull(dtrAnnexure!Place), "", dtrAnnexure!Place).ToString

                ' A NULL date becomes "", which IsDate rejects, so the mask is reset. A valid date
                ' is written as day/month/four-digit year.
                If IsDate(IIf(IsDBNull(dtrAnnexure!AnnexureDate), "", dtrAnnexure!AnnexureDate)).ToString = True Then
                    msk1Date.Text = CDate(IIf(IsDBNull(dtrAnnexure!AnnexureDate), "", dtrAnnexure!AnnexureDate)).ToString("dd/MM/yyyy")
                Else
                    ' This placeholder matches the empty dd/MM/yyyy mask.
                    msk1Date.Text = "__/__/____"
                End If
                txt1BankAddress.Text = IIf(IsDBNull(dtrAnnexure!BankNameAddress), "", dtrAnnexure!BankNameAddress).ToString
            End If
            ' Closes the reader on the normal path; the error path closes it at L1.
            dtrAnnexure.Close()
        Else
            Dim dtrAnnexure As MySql.Data.MySqlClient.MySqlDataReader
            ' The MySQL path mirrors the SQL Server mapping above field for field.
            dtrAnnexure = Connect.GetReaderMysql(strSQL)
            rdrOpen = dtrAnnexure

            If dtrAnnexure.Read = True Then
                txt1Type.Text = IIf(IsDBNull(dtrAnnexure!doctype), "", dtrAnnexure!doctype).ToString
                txt1CertifyingName.Text = IIf(IsDBNull(dtrAnnexure!CertifyingName), "", dtrAnnexure!CertifyingName).ToString
                txt1Capacity.Text = IIf(IsDBNull(dtrAnnexure!Capacity), "", dtrAnnexure!Capacity).ToString
                txt1Place.Text = IIf(IsDBNull(dtrAnnexure!Place), "", dtrAnnexure!Place).ToString

                If IsDate(IIf(IsDBNull(dtrAnnexure!AnnexureDate), "", dtrAnnexure!AnnexureDate)).ToString = True Then
                    msk1Date.Text = CDate(IIf(IsDBNull(dtrAnnexure!AnnexureDate), "", dtrAnnexure!AnnexureDate)).ToString("dd/MM/yyyy")
                Else
                    msk1Date.Text = "__/__/____"
                End If
                txt1BankAddress.Text = IIf(IsDBNull(dtrAnnexure!BankNameAddress), "", dtrAnnexure!BankNameAddress).ToString
            End If
            dtrAnnexure.Close()
        End If
' Single exit point, reached by both the normal path and Resume L0 from the error handler.
L0:
        Exit Sub
' Resume L0 clears the error state before leaving, so the message box is the only effect of a
' failure.
L1:
        ' The reader is closed here too, so the connection is free for later commands.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        MsgBox("Error at frmForm49AA : LoadAnnexure " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Must run after Report.ReportToView has been loaded. On Error Resume Next means a text object
    ''' missing from the report skips only that field, and the rest are still set.
    ''' </summary>
    Private Sub Populate49AAAnnexure()
        On Error Resume Next
        ' Each name here must match a text object inside Form49AAnnexure.rpt.
        Report.SetCrText(Report.ReportToView, "txt1DocType", txt1Type.Text)
        Report.SetCrText(Report.ReportToView, "txt1Name", txt1CertifyingName.Text)
        Report.SetCrText(Report.ReportToView, "txt1Capacity", txt1Capacity.Text)
        Report.SetCrText(Report.ReportToView, "txt1Place", txt1Place.Text)
        ' The masked text is sent as is, so an empty date prints as "__/__/____".
        Report.SetCrText(Report.ReportToView, "txt1Date", msk1Date.Text)
        Report.SetCrText(Report.ReportToView, "txt1BankAddress", txt1BankAddress.Text)
    End Sub
    ''' <summary>
    ''' Builds the annexure report in Report.ReportToView and shows it in frmPreview's viewer. A
    ''' failure at any step shows the message and stops.
    ''' </summary>
    Private Sub btnPreviewAnnexure_Click(sender As Object, e As EventArgs) Handles btnPreviewAnnexure.Click
        On Error GoTo L1
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form49AAnnexure", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' Any earlier report document is closed and disposed before a new one replaces it.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument()
        ' Loaded from the Reports folder under the startup path. A missing file raises an error
        ' and jumps to L1.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form49AAnnexure.rpt", OpenReportMethod.OpenReportByDefault)
        ' Only AnnexD stays visible; sections AnnexA, AnnexB and AnnexC are suppressed.
        Report.ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = False
        ' Runs after the load and the section setup, so the text objects exist when they are
        ' filled.
        Populate49AAAnnexure()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim margin As New PageMargins()
        ' Crystal page margins are in twips. Scaling by 56.7 (about 1440/25.4) treats the box
        ' value as millimetres, so 10 gives 567.
        margin.leftMargin = Val(txtLeft.Text) * 56.7
        margin.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(margin)
        ' The viewer gets the same document object that was just filled.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49AA : btnPreviewAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Builds the same report as the preview handler, then opens frmPrint instead of the viewer.
    ''' The document is left in Report.ReportToView.
    ''' </summary>
    Private Sub btnPrintAnnexure_Click(sender As Object, e As EventArgs) Handles btnPrintAnnexure.Click
        On Error GoTo L1
        ' The margins are stored before the report is built, as in the preview handler.
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form49AAnnexure", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument()
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form49AAnnexure.rpt", OpenReportMethod.OpenReportByDefault)
        Report.ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
        Report.ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = False
        Populate49AAAnnexure()
        ' Paper size and margins are set after the fields are filled, in the same order as the
        ' preview path.
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim margin As New PageMargins()
        margin.leftMargin = Val(txtLeft.Text) * 56.7
        margin.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(margin)
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49AA : btnPrintAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies the residential address from frmAssesseeIndex. City and district are joined by a
    ''' comma, so "X" and "Y" give "X,Y", and two empty boxes give ",".
    ''' </summary>
    Private Sub cmdResAddFill1_Click(sender As Object, e As EventArgs) Handles cmdResAddFill1.Click
        txtResFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtResPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtResPO.Text = frmAssesseeIndex.txtRoad.Text
        txtResTaluka.Text = frmAssesseeIndex.txtArea.Text
        txtResDist.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text
        cboResState.Text = frmAssesseeIndex.cboState.Text
        txtResPIN.Text = frmAssesseeIndex.mskPIN.Text
    End Sub
    ''' <summary>
    ''' Fills the office address from the same frmAssesseeIndex address fields the residential fill
    ''' uses, plus the office name.
    ''' </summary>
    Private Sub cmdOffAddFill1_Click(sender As Object, e As EventArgs) Handles cmdOffAddFill1.Click
        txtOfficeName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtOffFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtOffPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtOffPO.Text = frmAssesseeIndex.txtRoad.Text
        txtOffTaluka.Text = frmAssesseeIndex.txtArea.Text
        txtOffDist.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text
        cboOffState.Text = frmAssesseeIndex.cboState.Text
        txtOffPIN.Text = frmAssesseeIndex.mskPIN.Text
    End Sub

    ''' <summary>
    ''' Every hover handler below sets a button to the shared btnImage's Image, and every leave
    ''' handler sets it back to that control's BackgroundImage, so all buttons share one two-state
    ''' look.
    ''' </summary>
    Private Sub btnAnnexureABC_MouseHover(sender As Object, e As EventArgs) Handles btnAnnexureABC.MouseHover
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAnnexureABC_MouseLeave(sender As Object, e As EventArgs) Handles btnAnnexureABC.MouseLeave
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCloseAnnexure_MouseHover(sender As Object, e As EventArgs) Handles btnCloseAnnexure.MouseHover
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCloseAnnexure_MouseLeave(sender As Object, e As EventArgs) Handles btnCloseAnnexure.MouseLeave
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnInstruction_MouseHover(sender As Object, e As EventArgs) Handles btnInstruction.MouseHover
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnInstruction_MouseLeave(sender As Object, e As EventArgs) Handles btnInstruction.MouseLeave
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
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

    Private Sub btnPreviewAnnexure_MouseHover(sender As Object, e As EventArgs) Handles btnPreviewAnnexure.MouseHover
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewAnnexure_MouseLeave(sender As Object, e As EventArgs) Handles btnPreviewAnnexure.MouseLeave
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrintAnnexure_MouseHover(sender As Object, e As EventArgs) Handles btnPrintAnnexure.MouseHover
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrintAnnexure_MouseLeave(sender As Object, e As EventArgs) Handles btnPrintAnnexure.MouseLeave
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSaveAnnexure_MouseHover(sender As Object, e As EventArgs) Handles btnSaveAnnexure.MouseHover
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveAnnexure_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveAnnexure.MouseLeave
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


End Class
