' Supports a form for creating, saving and previewing one kind of tax challan for the current
' assessee. Loading copies the assessee's details, look and bank names from frmAssesseeIndex, then
' resets the entry fields and loads the saved print margins. Saving writes one TDS_Challan row,
' inserting when lblChallanID holds -1 (set by ResetChallan) and otherwise updating the matching
' row. Preview loads a Crystal report file, fills it, applies the margins and hands it to
' frmPreview through the shared ReportToView, with blnMarginChange deciding whether the margins
' are stored first.
Imports System.Data.OleDb
Imports CrystalDecisions.Shared


Partial Public Class frmChallan287
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every step runs under one handler: the first failure skips all later steps, shows a message
    ''' and restores the cursor.
    ''' </summary>
    Private Sub frmChallan287_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Renamed
        Dim intTop As Short, intLeft As Short

        Me.Cursor = Cursors.WaitCursor

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        UpdateChallanTableFields()

        cboAY.Items.AddRange(strChallanAY)

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrintCheque.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        FillMaster()
        ' ResetChallan runs before LoadList, so the form opens on a blank entry with ID -1 rather
        ' than on a saved challan.
        ResetChallan()
        LoadList()

        ' GetMargin fills intLeft and intTop through its arguments. The flag is cleared after the
        ' boxes are filled, so the next preview stores margins again only if something sets the
        ' flag later.
        Call GetMargin("Challan287", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        blnMarginChange = False


        ' Each bank name is read from column index 2 of each non-empty row of the bank sheet, in
        ' row order.
        For i As Integer = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            Me.cboBankName.Items.Add(frmAssesseeIndex.sprBank_Sheet1.Cells(i, 2).Text)
        Next

        CheckChallanBankMasterTable()

        FillCombo()

        Me.Text = Me.Text & "- " & strAssesseeName

Exit_Renamed:
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmChallan287 : frmChallan281_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed

    End Sub

    Private Sub FillMaster()
        ' Any line that fails is skipped and the remaining copies still run, so a missing source
        ' field leaves only its own box unchanged.
        On Error Resume Next

        Me.txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        Me.txtName.Text = strAssesseeName
        Me.txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        Me.txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        Me.txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        Me.txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        Me.txtAddress5.Text = frmAssesseeIndex.txtCity.Text & ", Dist: " & frmAssesseeIndex.txtDistrict.Text
        Me.txtPin.Text = frmAssesseeIndex.mskPIN.Text
        Me.cboState.Text = frmAssesseeIndex.cboState.Text
        Me.txtPhone.Text = frmAssesseeIndex.txtSTD1.Text & "-" & frmAssesseeIndex.txtPhone1.Text
        Me.txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        Me.txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        ' The assessment year is built from the last four characters of the financial year. For
        ' example, text ending in "2024" gives "2024-2025". Non-numeric text gives that text
        ' followed by "-1".
        Me.cboAY.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & CDbl(Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4))) + 1

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetChallan()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Err_Renamed

        Me.Cursor = Cursors.WaitCursor

        ' SaveChallan has its own error handler, so this handler mainly covers the cursor change
        ' around the call.
        SaveChallan()

Exit_Renamed:
        Me.Cursor = Cursors.Default

        Exit Sub
Err_Renamed:
        MsgBox("Error at frmChallan287 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed

    End Sub
    Private Sub SaveChallan()
        On Error GoTo Err_Renamed
        Me.Cursor = Cursors.WaitCursor

        Dim strSQL As String, rsTemp As DataTable, oRow As DataRow
        Dim blnNewRecord As Boolean = False
        ' An ID of -1 from ResetChallan matches no row, so an empty table comes back and a new row
        ' is built. Any other ID edits the fetched row in place.
        strSQL = "Select * From TDS_Challan  Where ChallanID=" & Val(Me.lblChallanID.Text)
        rsTemp = GetTable(strSQL)

        If rsTemp.Rows.Count = 0 Then
            oRow = rsTemp.NewRow
        Else
            oRow = rsTemp.Rows(0)
        End If
        ' ChallanNo, InstallmentNo, MajorHead, Interest, Fees, Other, EducationCess, ModeOfDeposit
        ' and ChallanType are written as fixed values on every save, whatever the form shows.
        oRow("AssesseeNo") = Val(lnAssesseeNo.ToString)
        oRow("AY") = Me.cboAY.Text
        oRow("ChallanNo") = "287"

        ' A date is written only when its mask parses as a day-first date. Otherwise an existing
        ' row keeps its previous value, and a new row keeps the column default. It is stored as a
        ' date, whatever the machine's date order.
        Dim dtChallanDate As Date
        If Date.TryParseExact(Me.mskChallanDate.Text, "d/M/yyyy", System.Globalization.CultureInfo.CurrentCulture, System.Globalization.DateTimeStyles.None, dtChallanDate) Then
            oRow("ChallanDate") = dtChallanDate
        End If
        If Me.chkAppliedForPAN.Checked = True Then
            oRow("AppliedForPAN") = 1
        Else
            oRow("AppliedForPAN") = 0
        End If
        oRow("InstallmentNo") = 0
        oRow("MajorHead") = "0028"
        oRow("NatureOfPayment") = ""
        ' Val reads up to the first character that is not part of a number. An empty box gives 0,
        ' and "1,000" gives 1. The total is taken as typed and is not summed from the parts here.
        oRow("IncomeTax") = Val(txtIncomeTax.Text)
        oRow("Surcharge") = Val(txtSurcharge.Text)
        oRow("Interest") = 0
        oRow("Penalty") = Val(txtPenalty.Text)
        oRow("Fees") = 0
        oRow("Other") = 0
        oRow("Total") = Val(txtTotal.Text)

        oRow("ChqNo") = txtChequeNo.Text
        ' Unlike ChallanDate, these dates are parsed in the current culture and stored as
        ' dd/MM/yyyy text. The blank mask "__/__/____" is not a date, so a cleared box leaves the
        ' column's previous value.
        If IsDate(mskChequeDate.Text) Then
            oRow("ChqDate") = CDate(mskChequeDate.Text).ToString("dd/MM/yyyy")
        End If
        oRow("DrawnOnBank") = cboBankName.Text
        If IsDate(mskPaymentDate.Text) Then
            oRow("DateOfPayment") = CDate(mskPaymentDate.Text).ToString("dd/MM/yyyy")
        End If
        oRow("BankBranchName") = txtPaymentBank.Text
        oRow("BSRCode") = txtBSRCode.Text
        oRow("ChallanSrNo") = txtChallanNo.Text
        oRow("EducationCess") = 0
        oRow("MinorHead") = strTypeOFPayment
        oRow("Quarter") = ""
        oRow("TransferVoucherNo") = ""
        oRow("ModeOfDeposit") = "C"
        oRow("ChallanType") = "Manual"
        oRow("PANAck") = txtAckNo.Text
        If IsDate(mskDateOfPANApplication.Text) Then
            oRow("PANAppDate") = CDate(mskDateOfPANApplication.Text).ToString("dd/MM/yyyy")
        End If

        ' Only a new row is added to the table. UpdateDataSet then writes the table back using the
        ' same query.
        If rsTemp.Rows.Count = 0 Then
            rsTemp.Rows.Add(oRow)
            blnNewRecord = True
        End If
        UpdateDataSet(strSQL, rsTemp)

        If blnNewRecord = True Then
            ' After an insert, the list is rebuilt and its last item is selected, on the
            ' assumption that the new challan appears last.
            LoadList()
            Me.cboChallanList.SelectedIndex = Me.cboChallanList.Items.Count - 1
        End If

Exit_Renamed:
        Me.Cursor = Cursors.Default

        blnNewRecord = False
        Exit Sub
Err_Renamed:
        MsgBox("frmChallan287- SaveChallan :" & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    Private Sub ResetChallan()
        ' Setting -1 makes the next save insert a new row rather than update the one last shown.
        Me.lblChallanID.Text = -1
        Me.txtIncomeTax.Text = ""
        Me.txtSurcharge.Text = ""
        Me.txtPenalty.Text = ""
        Me.txtChequeNo.Text = ""
        Me.mskChequeDate.Text = "__/__/____"
        Me.cboBankName.SelectedIndex = -1
        Me.cboPaymentBank.SelectedIndex = -1
        Me.txtAckNo.Text = ""
        Me.mskDateOfPANApplication.Text = "__/__/____"
        Me.txtPaymentBank.Text = ""
        Me.txtBSRCode.Text = ""
        Me.mskPaymentDate.Text = "__/__/____"
        Me.txtChallanNo.Text = ""

        ' Today's date is written as dd/MM/yyyy, which the d/M/yyyy parse in SaveChallan accepts.
        mskChallanDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo Err_Renamed

        Dim strReportName As String


        Me.Cursor = Cursors.WaitCursor
        strReportName = "Challan287"

        ' The check runs before any report is loaded, so the Standard product leaves ReportToView
        ' and the margins untouched.
        If blnETDSStandard = False And LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case GalreRen_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If

        ' Margins are stored under the report name only when the flag is set, and the flag is then
        ' cleared so they are not written again on the next preview.
        If blnMarginChange = True Then
            Call AddUpdateMargin(strReportName, Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' Any earlier report is closed and disposed before a new one is created, so ReportToView
        ' holds one open document at a time.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report file is read from the Reports folder under the application's startup path.
        ' Populate287 fills it after loading and before the page setup.
        ReportToView.Load(Application.StartupPath & "\Reports\" & strReportName & ".rpt")

        ''Call Macro
        Populate287()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim PgM As CrystalDecisions.Shared.PageMargins
        ' The typed margin values are scaled by 56.7 before being applied, so a left value of 10
        ' becomes 567.
        PgM.leftMargin = Val(txtLeft.Text) * 56.7
        PgM.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgM)

        ' frmPreview shows the same shared ReportToView object, which stays open until the next
        ' preview replaces it.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Exit_Renamed:
        Me.Cursor = Cursors.Default

        Exit Sub

Err_Renamed:
        MsgBox("Error at btnPreview_Click : CheckTDSTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed

    End Sub


End Class
