' Sets up the challan form when it loads: it attaches the form to the MDI parent, copies the look
' of frmAssesseeIndex, fills the lists and combos, restores the saved print margins and loads bank
' names, then shows advisory notes. The fill routines run in a fixed order within this one
' handler. Any error ends the handler through a single message box.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalculationEngine
Imports FarPoint.Win
Imports System.Drawing.Printing


Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    Private Sub frmChallan281_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A runtime error at any step jumps to Errhand, so every step after the failing one is
        ' skipped for this load.
        On Error GoTo Errhand

        MdiParent = MDIParent1

        Me.BackColor = frmAssesseeIndex.BackColor
        CheckChallanCustomListTable()

        Dim intMarginLeft As Int16
        Dim intMarginTop As Int16
        Dim i As Integer

        cboAY.Items.AddRange(TaxPro_TDS.strChallanAY)

        ' Unless blnNoTheme is set, all eight panels and ten buttons reuse the background image of
        ' frmAssesseeIndex.btnImage; otherwise they keep their designer images.
        If TaxPro_TDS.blnNoTheme = False Then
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
            btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If

        FillMaster()
        FillNatureOfPayment()


        ResetChallan()
        LoadList()
        ' The margins are read under the key "Challan281" into the two Int16 locals and shown in
        ' txtLeft and txtTop; if they are not set here, both boxes show 0.
        GetMargin("Challan281", intMarginLeft, intMarginTop)
        txtLeft.Text = intMarginLeft
        txtTop.Text = intMarginTop
        ' The flag is cleared after both margin boxes are written, so loading the saved values
        ' leaves it False.
        blnMarginChange = False

        ' Each non-empty row of the index form's bank sheet adds the text of column 2; for
        ' example, a count of 3 adds rows 0, 1 and 2, and a count of 0 adds nothing.
        For i = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            cboBankName.Items.Add(frmAssesseeIndex.sprBank_Sheet1.Cells(i, 2).Text)
        Next i
        CheckChallanBankMasterTable()
        FillCombo()
        Me.Text = Me.Text & "- " & strAssesseeName
        ' The notes on deductee type, residency, the 20-code limit and PAN status are shown last,
        ' after every list is filled.
        ShowMessage("1. This challan is applicable for Tax Year 2026-27 onwards; for earlier years ( upto AY 2026-27), use earlier version of Challan No. 281." & vbCrLf & vbCrLf &
            "2. Select the appropriate deductee type (Corporate or Non-Corporate); separate challans are required for each type Please use separate challan for each deductee type." & vbCrLf & vbCrLf &
            "3. Select the correct status of the deductees (Resident or Non-Resident). Separate challans must be prepared based on the deductees’ status Please use separate challan for Resident and Non-resident deductees ." & vbCrLf & vbCrLf &
            "4. Multiple section codes can be selected for the chosen deductee type in a single challan, subject to a maximum of 20 codes. If more than 20 codes are required, an additional challan must be filed." & vbCrLf & vbCrLf &
            "5. Verify the deductee’s PAN status using the Verify PAN Status option available under Quick Links on the e-Filing portal. If the PAN is inoperative, higher TCS/TDS rates will apply as per section 397(2).")

ExitProc:
        Exit Sub

Errhand:
        ' The message names the form and handler with the error text, and Resume ExitProc clears
        ' the error before the handler exits.
        MsgBox("Error at frmChallan281 : frmChallan281_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub
End Class
