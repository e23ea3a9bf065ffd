' Sets up a tax challan entry form when it opens. It copies the assessee's details and the panel
' and button images from the assessee index form, fills the year, bank and payment-bank lists, and
' clears the entry fields. It then lists the assessee's saved challans with challan number 286 for
' the chosen year. FillMaster must run before LoadList, because LoadList filters on cboAY.Text,
' which FillMaster sets. Three amount boxes keep txtTotal updated as a running sum.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmChallan286
    Inherits System.Windows.Forms.Form

    Private Sub txtIncomeTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIncomeTax.TextChanged
        ' Val reads only the leading numeric part and gives 0 for blank or non-numeric text, so
        ' partial entries still total; e.g. "1500", "abc" and "20" give 1520.
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub txtSurcharge_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSurcharge.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub txtOther_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txtTotal.Text = Val(txtIncomeTax.Text) + Val(txtSurcharge.Text) + Val(txtPenalty.Text)
    End Sub

    Private Sub frmChallan286_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' If any setup step fails, the steps after it are skipped, a message names the error, and
        ' control resumes at Err_Exit so the cursor is restored.
        On Error GoTo Err_Renamed
        Dim Lm As Short
        Dim Tm As Short
        Dim I As Integer
        Cursor = Cursors.WaitCursor
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' Adds the strChallanAY entries to whatever the year list already holds.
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
        ResetChallan()
        LoadList()
        ' Lm and Tm start at zero and are shown in the margin boxes after GetMargin has been
        ' called with them.
        GetMargin("Challan286", Lm, Tm)
        txtLeft.Text = Lm
        txtTop.Text = Tm
        ' Cleared after the margin boxes are filled, so the flag starts false whatever those
        ' assignments did.
        blnMarginChange = False

        ' Bank names are read from column index 2 of each non-empty row, from 0 to
        ' NonEmptyRowCount - 1, of the index form's bank sheet.
        For I = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            cboBankName.Items.Add(frmAssesseeIndex.sprBank_Sheet1.Cells(I, 2).Text)
        Next
        CheckChallanBankMasterTable()
        FillCombo()
        ' Appends "- " and the assessee name to the form's caption.
        Text = Text & "- " & strAssesseeName
Err_Exit:
        Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmChallan286 : frmChallan281_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    Private Sub FillCombo()
        On Error GoTo Err_Renamed
        Cursor = Cursors.WaitCursor
        Dim strSQL As String
        Dim Dt As DataTable
        ' Stays true while the payment-bank list is bound; Err_Exit clears it on both the success
        ' path and the error path.
        blnFillCombo = True

        strSQL = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"
        Dt = GetTable(strSQL)

        ' If the bank master table is empty, the list keeps its earlier binding and contents.
        If Dt.Rows.Count > 0 Then
            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            cboPaymentBank.DataSource = Dt
            ' Binding a DataSource can leave a row selected, so the selection is reset to none
            ' afterwards.
            cboPaymentBank.SelectedIndex = -1
        End If
Err_Exit:
        Cursor = Cursors.Default
        blnFillCombo = False
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmChallan286 : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub
    Private Sub FillMaster()
        ' A failed copy is skipped and the remaining fields are still filled.
        On Error Resume Next
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtName.Text = strAssesseeName
        txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        txtAddress5.Text = frmAssesseeIndex.txtCity.Text & ", Dist: " & frmAssesseeIndex.txtDistrict.Text
        txtPin.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtPhone.Text = frmAssesseeIndex.txtSTD1.Text & "-" & frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        ' The last four characters of the year text are treated as a number N, and the assessment
        ' year is written as "N-(N+1)".
        cboAY.Text = VB.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(VB.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
    End Sub
    Private Sub ResetChallan()
        ' -1 marks that no saved challan is loaded in the form.
        lblChallanID.Text = -1
        txtIncomeTax.Text = ""
        txtSurcharge.Text = ""
        txtPenalty.Text = ""
        txtChequeNo.Text = ""
        ' This is the masked box's placeholder pattern, so the date appears empty.
        mskChequeDate.Text = "__/__/____"
        cboBankName.SelectedIndex = -1
        cboPaymentBank.SelectedIndex = -1
        txtPaymentBank.Text = ""
        txtBSRCode.Text = ""
        mskPaymentDate.Text = "__/__/____"
        txtChallanNo.Text = ""
        ' The challan date defaults to today, in day/month/year order.
        mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub
    Private Sub LoadList()
        On Error GoTo Err_Renamed
        Cursor = Cursors.WaitCursor
        Dim Dt As DataTable
        Dim I As Integer
        Dim strSQL As String
        Dim strData As String
        Dim strMinorHead As String
        CheckDatabaseConnection()
        ' AssesseeNo passes through Val, so it is inserted as a number, and the year has
        ' backslashes and quotes doubled before it goes into the string literal.
        strSQL = "Select * From TDS_Challan " & _
         " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & _
         " And ChallanNo='286'" & _
         " And AY ='" & Replace(Replace(cboAY.Text, "\", "\\"), "'", "''") & "'"

        Dt = GetTable(strSQL)
        cboChallanList.Items.Clear()
        For I = 0 To Dt.Rows.Count - 1
            strMinorHead = ""
            ' Only the two MinorHead codes listed get a description; a null or any other value
            ' leaves it empty.
            Select Case IIf(IsDBNull(Dt.Rows(I).Item("MinorHead")), "", Dt.Rows(I).Item("MinorHead"))
                Case "111-Company"
                    strMinorHead = "Payment made by Company"
                Case "111-Other"
                    strMinorHead = "Payment made by person other than Company"

            End Select
            ' Each entry reads "AY <year> | <description> | Rs.<total> | <ChallanID>". A null
            ' total shows as 0, other nulls as empty, and ChallanID is always the last field.
            strData = "AY " & IIf(IsDBNull(Dt.Rows(I).Item("AY")), "", Dt.Rows(I).Item("AY")).ToString & " | " & strMinorHead & _
                " | Rs." & IIf(IsDBNull(Dt.Rows(I).Item("Total")), 0, Dt.Rows(I).Item("Total")).ToString & " | " & IIf(IsDBNull(Dt.Rows(I).Item("ChallanID")), "", Dt.Rows(I).Item("ChallanID")).ToString
            cboChallanList.Items.Add(strData)
        Next
Err_Exit:
        Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmChallan286 : LoadList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Exit
    End Sub

End Class
