' Prints, previews and saves the Form 27C screen, and fills the applicant list. Print and Preview
' share one path: a licence check, optional margin storage, a fresh Crystal report loaded from the
' Reports folder, Populate27C copying the controls into its text objects, then A4 size and
' margins. The report lives in the shared Report.ReportToView, which frmPrint and frmPreview then
' show. Save writes the same controls into one TDS_Form27C row keyed by lblID, and reports failure
' through blnSaveFailed rather than a raised error.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Security.AccessControl

Partial Public Class frmForm27C
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by SaveForm27C's error handler so btnSave_Click can hold back its success message; reset
    ''' before every save.
    ''' </summary>
    Private blnSaveFailed As Boolean

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim Margins As PageMargins
        ' Any failure below shows one message naming this handler and leaves through ExitPart.
        On Error GoTo ErrPart
        ' The message and early exit happen only when all three hold: blnETDSStandard is False,
        ' the licence type is LIC_VERSION and the product is ETDS_STANDARD; nothing is loaded or
        ' stored in that case.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            If TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_STANDARD Then
                MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'For Margin
        If blnMarginChange = True Then
            ' The margins are stored under the key "Form27C" only when blnMarginChange is set,
            ' before the report is built, so the same values go to storage and to the page.
            AddUpdateMargin("Form27C", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        ' A new document is loaded on every click, so values from an earlier print never carry
        ' over into this one.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form27C.rpt", OpenReportMethod.OpenReportByDefault)
        ' Populate27C writes into the document just loaded, so it must run after Load and before
        ' the report is shown.
        Populate27C()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Crystal page margins are in twips, about 56.7 per millimetre; a left box of "10" gives
        ' 10 * 56.7 = 567. Val turns empty or non-numeric text into 0, giving a zero margin.
        Margins.leftMargin = (Val(txtLeft.Text) * 56.7)
        Margins.topMargin = (Val(txtTop.Text) * 56.7)
        Report.ReportToView.PrintOptions.ApplyPageMargins(Margins)

        ' frmPrint takes the document from Report.ReportToView, not from an argument.
        frmPrint.Show()

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm27C : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub
    Private Sub Populate27C()
        ' Resume Next lets one missing or failing report object be skipped while every other field
        ' is still filled.
        On Error Resume Next
        ' The fixed mark is written only when the box is ticked; an unticked box leaves the
        ' report's own default text in that object.
        If chk1.Checked = True Then
            SetCrText(Report.ReportToView, "chk1", "ü")
        End If
        If chk2.Checked = True Then
            SetCrText(Report.ReportToView, "chk2", "ü")
        End If

        ' Each control's text goes to the report object of the same name, so renaming either side
        ' breaks that field without an error.
        SetCrText(Report.ReportToView, "txtBuyerName", txtBuyerName.Text)
        SetCrText(Report.ReportToView, "txtBuyerPAN", txtBuyerPAN.Text)
        SetCrText(Report.ReportToView, "txtFlat", txtFlat.Text)
        SetCrText(Report.ReportToView, "txtPremises", txtPremises.Text)
        SetCrText(Report.ReportToView, "txtStatus", txtStatus.Text)
        SetCrText(Report.ReportToView, "txtRoad", txtRoad.Text)
        SetCrText(Report.ReportToView, "txtArea", txtArea.Text)
        SetCrText(Report.ReportToView, "txtWard", txtWard.Text)
        SetCrText(Report.ReportToView, "txtAreaCode", txtAreaCode.Text)
        SetCrText(Report.ReportToView, "txtAOType", txtAOType.Text)
        SetCrText(Report.ReportToView, "txtRangeCode", txtRangeCode.Text)
        SetCrText(Report.ReportToView, "txtAONo", txtAONo.Text)
        SetCrText(Report.ReportToView, "txtCity", txtCity.Text)
        SetCrText(Report.ReportToView, "cboState", cboState.Text)
        SetCrText(Report.ReportToView, "txtPIN", txtPIN.Text)
        SetCrText(Report.ReportToView, "txtAY", txtAY.Text)
        SetCrText(Report.ReportToView, "txtEmail", txtEmail.Text)
        SetCrText(Report.ReportToView, "txtSTD", txtSTD.Text)
        SetCrText(Report.ReportToView, "txtTelephone", txtTelephone.Text)
        SetCrText(Report.ReportToView, "txtMobNo", txtMobNo.Text)

        SetCrText(Report.ReportToView, "txtPresentWard", txtPresentWard.Text)
        SetCrText(Report.ReportToView, "txtPreAreaCode", txtPreAreaCode.Text)
        SetCrText(Report.ReportToView, "txtPreAOType", txtPreAOType.Text)
        SetCrText(Report.ReportToView, "txtPreRangeCode", txtPreRangeCode.Text)
        SetCrText(Report.ReportToView, "txtPreAONo", txtPreAONo.Text)
        SetCrText(Report.ReportToView, "txtComitioner", txtComitioner.Text)

        SetCrText(Report.ReportToView, "txtBussNature", txtBussNature.Text)
        SetCrText(Report.ReportToView, "txtGoodsNature", txtGoodsNature.Text)
        SetCrText(Report.ReportToView, "txtVerName", txtVerName.Text)
        SetCrText(Report.ReportToView, "txtPlaceInVerification", txtPlaceInVerification.Text)
        SetCrText(Report.ReportToView, "mskDateInVerification", mskDateInVerification.Text)

        SetCrText(Report.ReportToView, "txtSellerName", txtSellerName.Text)
        SetCrText(Report.ReportToView, "txtSellerPAN", txtSellerPAN.Text)
        SetCrText(Report.ReportToView, "txtSellerAdd", txtSellerAdd.Text)
        SetCrText(Report.ReportToView, "txtSellerTAN", txtSellerTAN.Text)
        SetCrText(Report.ReportToView, "txtEmail1", txtEmail1.Text)
        SetCrText(Report.ReportToView, "txtStatus1", txtStatus1.Text)
        SetCrText(Report.ReportToView, "txtSTD1", txtSTD1.Text)
        SetCrText(Report.ReportToView, "txtTelephone1", txtTelephone1.Text)
        SetCrText(Report.ReportToView, "txtMob1", txtMob1.Text)

        SetCrText(Report.ReportToView, "mskDeclerationDate", mskDeclerationDate.Text)
        SetCrText(Report.ReportToView, "mskDebetingDate", mskDebetingDate.Text)
        SetCrText(Report.ReportToView, "txtComitioner1", txtComitioner1.Text)

        SetCrText(Report.ReportToView, "txtPlace1", txtPlace1.Text)
        SetCrText(Report.ReportToView, "mskDate1", mskDate1.Text)
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim Margins As PageMargins
        On Error GoTo ErrPart
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            If TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_STANDARD Then
                MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'For Margin
        If blnMarginChange = True Then
            AddUpdateMargin("Form27C", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' Unlike Print, Preview closes and disposes the previous document before replacing it.
        If Not Report.ReportToView Is Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form27C.rpt", OpenReportMethod.OpenReportByDefault)
        Populate27C()
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Margins.leftMargin = (Val(txtLeft.Text) * 56.7)
        Margins.topMargin = (Val(txtTop.Text) * 56.7)
        Report.ReportToView.PrintOptions.ApplyPageMargins(Margins)

        ' The viewer is bound to the shared document, so it must be fully populated and sized
        ' before this line.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm27C:btnPreview_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo ErrPart
        ' Kept disabled while saving; ExitPart enables it again so the error path also leaves it
        ' usable.
        btnSave.Enabled = False
        blnSaveFailed = False
        SaveForm27C()
        ' An empty or "-1" ID means the row had no saved record yet; the saved list is refilled
        ' and its last entry selected.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            FillCombo()
            cbo27CSaved.SelectedIndex = cbo27CSaved.Items.Count - 1
        End If
        btnSave.Enabled = True
        ' SaveForm27C shows its own error box and sets blnSaveFailed instead of raising the error.
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
ExitPart:
        btnSave.Enabled = True
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm27C : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub
    Private Sub SaveForm27C()
        On Error GoTo ErrPart
        Dim DTForm27C As New DataTable
        Dim DRForm27C As DataRow
        ' Val makes the ID numeric before it enters the query: "" becomes 0 and "-1" stays -1, so
        ' a new form matches no row.
        Dim strQry As String = "Select * From TDS_Form27C Where ID = " & Val(lblID.Text).ToString() & ""

        DTForm27C = GetTable(strQry)
        ' No match means an insert: a detached row is built from the returned table's schema. A
        ' match means the first row is edited in place.
        If DTForm27C.Rows.Count = 0 Then
            DRForm27C = DTForm27C.NewRow()
        Else
            DRForm27C = DTForm27C.Rows(0)
        End If

        ' The owning assessee and year come from labels, tying the row to the record the form was
        ' opened for.
        DRForm27C("AssesseeNo") = lblAssesseeNo.Text
        DRForm27C("FY") = lblFY.Text
        DRForm27C("txtBuyerName") = txtBuyerName.Text
        DRForm27C("txtBuyerPAN") = txtBuyerPAN.Text
        DRForm27C("txtFlat") = txtFlat.Text
        DRForm27C("txtPremises") = txtPremises.Text
        DRForm27C("txtStatus") = txtStatus.Text
        DRForm27C("txtRoad") = txtRoad.Text
        DRForm27C("txtArea") = txtArea.Text
        DRForm27C("txtWard") = txtWard.Text
        DRForm27C("txtAreaCode") = txtAreaCode.Text
        DRForm27C("txtAOType") = txtAOType.Text
        DRForm27C("txtRangeCode") = txtRangeCode.Text
        DRForm27C("txtAONo") = txtAONo.Text
        DRForm27C("txtCity") = txtCity.Text
        DRForm27C("cboState") = cboState.Text
        DRForm27C("txtPIN") = txtPIN.Text
        DRForm27C("txtAY") = txtAY.Text
        DRForm27C("txtEmail") = txtEmail.Text
        DRForm27C("txtSTD") = txtSTD.Text
        DRForm27C("txtTelephone") = txtTelephone.Text
        DRForm27C("txtMobNo") = txtMobNo.Text
        DRForm27C("txtPresentWard") = txtPresentWard.Text
        DRForm27C("txtPreAreaCode") = txtPreAreaCode.Text
        DRForm27C("txtPreAOType") = txtPreAOType.Text
        DRForm27C("txtPreRangeCode") = txtPreRangeCode.Text
        DRForm27C("txtPreAONo") = txtPreAONo.Text
        DRForm27C("txtComitioner") = txtComitioner.Text
        DRForm27C("txtBussNature") = txtBussNature.Text
        ' Tick boxes are stored as 1 or 0, not as Boolean.
        If chk1.Checked = True Then
            DRForm27C("chk1") = 1
        Else
            DRForm27C("chk1") = 0
        End If
        If chk2.Checked = True Then
            DRForm27C("chk2") = 1
        Else
            DRForm27C("chk2") = 0
        End If
        DRForm27C("txtGoodsNature") = txtGoodsNature.Text
        DRForm27C("txtVerName") = txtVerName.Text
        DRForm27C("txtPlaceInVerification") = txtPlaceInVerification.Text
        DRForm27C("mskDateInVerification") = mskDateInVerification.Text
        DRForm27C("txtSellerName") = txtSellerName.Text
        DRForm27C("txtSellerPAN") = txtSellerPAN.Text
        DRForm27C("txtSellerAdd") = txtSellerAdd.Text
        DRForm27C("txtSellerTAN") = txtSellerTAN.Text
        DRForm27C("txtEmail1") = txtEmail1.Text
        DRForm27C("txtStatus1") = txtStatus1.Text
        DRForm27C("txtSTD1") = txtSTD1.Text
        DRForm27C("txtTelephone1") = txtTelephone1.Text
        DRForm27C("txtMob1") = txtMob1.Text
        DRForm27C("mskDeclerationDate") = mskDeclerationDate.Text
        DRForm27C("mskDebetingDate") = mskDebetingDate.Text
        DRForm27C("txtComitioner1") = txtComitioner1.Text
        DRForm27C("txtPlace1") = txtPlace1.Text
        DRForm27C("mskDate1") = mskDate1.Text

        ' The row count is still 0 here for a new row, because the row is added only now, after
        ' every column is filled.
        If DTForm27C.Rows.Count = 0 Then
            DTForm27C.Rows.Add(DRForm27C)
        End If
        ' The same query text and the edited table go to UpdateDataSet, so the write targets the
        ' row set that was read.
        UpdateDataSet(strQry, DTForm27C)
ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm27C:SaveForm27C" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Flags the failure for btnSave_Click after this routine's own message has shown, so the
        ' user gets no success box as well.
        blnSaveFailed = True
        Resume ExitPart
    End Sub
    Private Sub txtAY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAY.GotFocus
        ' Selecting the whole year on focus means typing replaces it rather than appending to it.
        txtAY.SelectAll()
    End Sub
    Private Sub cboApplicantFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboApplicantFrom.SelectedIndexChanged
        On Error GoTo ErrPart
        Dim strQry As String
        Dim DTDeduct As New DataTable
        ' With no assessee loaded the handler leaves at once, before blnLoadList is raised, so the
        ' applicant list keeps its contents.
        If lblAssesseeNo.Text = "" Then Exit Sub
        ' blnLoadList stays True while the list is rebuilt and is cleared at ExitPart on both the
        ' normal and the error path.
        blnLoadList = True
        If cboApplicantFrom.SelectedIndex = 0 Then
            ' The old source is cleared first, so a query returning no rows leaves the list empty
            ' instead of showing the previous list.
            cboApplicant.DataSource = Nothing
            ' The same filter is written with ISNULL for SQL Server and IFNULL for MySQL; both
            ' treat a null HideFlag as 0, so only rows flagged non-zero are hidden.
            If blnIsMySql = False Then
                ' Index 0 lists distinct PAN and name pairs of this assessee's deductees recorded
                ' under form 27EQ, sorted by name.
                strQry = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text).ToString() & " And FormNo='27EQ' And ISNULL(HideFlag,0) = 0  Order by DeducteeName"
            Else
                strQry = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text).ToString() & " And FormNo='27EQ' And IFNULL(HideFlag,0) = 0  Order by DeducteeName"
            End If
            DTDeduct = GetTable(strQry)
            If DTDeduct.Rows.Count > 0 Then
                ' Display and value members are set before DataSource, so the bound list shows the
                ' name and returns the PAN.
                cboApplicant.DisplayMember = DTDeduct.Columns("DeducteeName").ColumnName
                cboApplicant.ValueMember = DTDeduct.Columns("PAN").ColumnName
                cboApplicant.DataSource = DTDeduct
                ' No entry is preselected after binding, so the user must choose one.
                cboApplicant.SelectedIndex = -1
            End If
        ElseIf cboApplicantFrom.SelectedIndex = 1 Then
            cboApplicant.DataSource = Nothing
            If blnIsMySql = False Then
                ' Index 1 lists every assessee that is not hidden, with AssesseeNo as the value;
                ' any other index changes nothing.
                strQry = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0   Order by Assessee_Name"

            Else
                strQry = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Ifnull(HideFlag,0)=0   Order by Assessee_Name"

            End If
            DTDeduct = GetTable(strQry)
            If DTDeduct.Rows.Count > 0 Then
                cboApplicant.DisplayMember = DTDeduct.Columns("Assessee_Name").ColumnName
                cboApplicant.ValueMember = DTDeduct.Columns("AssesseeNo").ColumnName
                cboApplicant.DataSource = DTDeduct
                cboApplicant.SelectedIndex = -1
            End If
        End If
ExitPart:
        blnLoadList = False
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm27C  : cboApplicantFrom_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub
End Class
