' Drives the challan 285 entry form. Load copies the assessee's details from the index form,
' clears the entry fields, lists the saved challans for the assessment year, restores print
' margins, and fills the two bank lists. Four TextChanged handlers keep the total equal to the sum
' of the amount boxes. FillMaster must run before LoadList, because LoadList filters on the
' assessment year that FillMaster writes into cboAY. The shared flags blnFillCombo and
' blnMarginChange are set here for code outside these methods.
Imports System.Math
Imports WebDriver
Imports OpenQA.Selenium
Imports OpenQA.Selenium.IE
Imports OpenQA.Selenium.Chrome
Imports HtmlAgilityPack
Imports System.ServiceModel
Partial Public Class frmChallan285
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val reads each box's leading number and treats blank or non-numeric text as 0. For example,
    ''' 100, 50, "" and "abc" give a total of "150". The sum is converted to text on assignment.
    ''' </summary>
    Private Sub txtIncomeTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEqualisationLevy.TextChanged
        txtTotal.Text = Val(txtEqualisationLevy.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtInterest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInterest.TextChanged
        txtTotal.Text = Val(txtEqualisationLevy.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtPenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPenalty.TextChanged
        txtTotal.Text = Val(txtEqualisationLevy.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    Private Sub txtOther_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOther.TextChanged
        txtTotal.Text = Val(txtEqualisationLevy.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text) + Val(txtOther.Text)
    End Sub

    ''' <summary>
    ''' Any error jumps to err_, which skips every remaining step, shows the message and resumes at
    ''' out, so the cursor is always restored.
    ''' </summary>
    Private Sub frmChallan285_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xLeft As Short, xTop As Short
        On Error GoTo err_

        Me.Cursor = Cursors.WaitCursor
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' Styling is copied from frmAssesseeIndex, so that form must already be loaded.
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
        btnEPaymentSubSequentDate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnViewAck.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentWeb.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnRefresh.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnBankMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        FillMaster()
        ResetChallan()
        LoadList()

        ' GetMargin fills xLeft and xTop by reference for the "Challan285" key.
        Call GetMargin("Challan285", xLeft, xTop)
        txtLeft.Text = xLeft
        txtTop.Text = xTop
        ' The flag is cleared after txtLeft and txtTop are written, so it reads False once loading
        ' ends, whatever those assignments set off.
        blnMarginChange = False
        Dim i As Integer
        ' Takes the third column (index 2) of each non-empty row of the index form's bank sheet.
        For i = 0 To frmAssesseeIndex.sprBank_Sheet1.NonEmptyRowCount - 1
            With frmAssesseeIndex
                cboBankName.Items.Add(.sprBank_Sheet1.Cells(i, 2).Text)
            End With
        Next

        CheckChallanBankMasterTable()
        FillCombo()
        Me.Text = Me.Text & "- " & strAssesseeName
        GoTo out

err_:
        MsgBox("Error at frmChallan285 : frmChallan281_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume out
out:
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FillCombo()
        Dim strSQL As String, dtCombo As DataTable
        On Error GoTo err_
        Me.Cursor = Cursors.WaitCursor
        ' blnFillCombo stays True for the whole binding and is cleared at out on both the success
        ' and the error path.
        blnFillCombo = True
        strSQL = "Select BSRCODE,BankBranchName From TDS_ChallanBankMaster"
        dtCombo = GetTable(strSQL)
        ' An empty table leaves cboPaymentBank unbound. DisplayMember and ValueMember are set
        ' before DataSource, then SelectedIndex -1 leaves no bank chosen.
        If dtCombo.Rows.Count > 0 Then
            cboPaymentBank.DisplayMember = "BankBranchName"
            cboPaymentBank.ValueMember = "BSRCODE"
            cboPaymentBank.DataSource = dtCombo
            cboPaymentBank.SelectedIndex = -1
        End If
        GoTo out
err_:
        MsgBox("Error at frmChallan285 : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume out
out:
        Me.Cursor = Cursors.Default
        blnFillCombo = False
    End Sub

    Private Sub FillMaster()
        ' Resume Next skips any failing assignment and lets the later fields still fill.
        On Error Resume Next
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtName.Text = strAssesseeName
        txtAddress1.Text = frmAssesseeIndex.txtFlat.Text
        txtAddress2.Text = frmAssesseeIndex.txtPremises.Text
        txtAddress3.Text = frmAssesseeIndex.txtRoad.Text
        txtAddress4.Text = frmAssesseeIndex.txtArea.Text
        txtAddress5.Text = frmAssesseeIndex.txtCity.Text & ", " & "Dist: " & frmAssesseeIndex.txtDistrict.Text
        txtPin.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtPhone.Text = frmAssesseeIndex.txtSTD1.Text & "-" & frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        ' The assessment year is built from the last four characters of the financial year. "&"
        ' binds more loosely than "+", so "2019-2020" gives "2020" & "-" & 2021, which is
        ' "2020-2021".
        cboAY.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
    End Sub

    Private Sub ResetChallan()
        radEpayImmediate.Checked = True
        ' The ID label is set to -1 rather than left blank.
        lblChallanID.Text = -1
        txtEqualisationLevy.Text = ""
        txtInterest.Text = ""
        txtPenalty.Text = ""
        txtOther.Text = ""
        txtChequeNo.Text = ""
        ' Masked boxes are reset to their placeholder pattern. The challan date defaults to today
        ' in dd/MM/yyyy.
        mskChequeDate.Text = "__/__/____"
        cboBankName.SelectedIndex = -1
        cboPaymentBank.SelectedIndex = -1
        txtPaymentBank.Text = ""
        txtBSRCode.Text = ""
        mskPaymentDate.Text = "__/__/____"
        txtChallanNo.Text = ""
        mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtAckNo.Text = ""
    End Sub

    Private Sub LoadList()
        Dim SQL As String, dtChallan As DataTable = Nothing
        Dim i As Integer, strItem As String
        On Error GoTo err_

        Me.Cursor = Cursors.WaitCursor
        ' Backslashes and single quotes in the year are doubled before being embedded in the SQL.
        ' Val turns a non-numeric assessee number into 0.
        SQL = "Select * From TDS_Challan Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ChallanNo='285' And AY ='" & cboAY.Text.Replace("\", "\\").Replace("'", "''") & "'"
        dtChallan = GetTable(SQL)
        ' The list is cleared first, so calling LoadList again does not duplicate entries.
        cboChallanList.Items.Clear()
        For i = 0 To dtChallan.Rows.Count - 1
            Dim strMinorHead As String = ""
            Dim dblMinorHead As Double = 0
            dblMinorHead = Val(IIf(IsDBNull(dtChallan.Rows(i)("MinorHead")), "", dtChallan.Rows(i)("MinorHead")))
            ' Only minor head 119 gets a label; any other value leaves the middle segment empty.
            If dblMinorHead = 119 Then
                strMinorHead = "Equalization Levy"
            End If
            ' Null AY and ChallanID become "", and a null Total becomes 0. For example: "AY
            ' 2020-2021 | Equalization Levy | Rs.1500 | 7".
            strItem = "AY " & IIf(IsDBNull(dtChallan.Rows(i)("AY")), "", dtChallan.Rows(i)("AY")).ToString & " | " & strMinorHead & " | Rs." & IIf(IsDBNull(dtChallan.Rows(i)("Total")), 0, dtChallan.Rows(i)("Total")).ToString & " | " & IIf(IsDBNull(dtChallan.Rows(i)("ChallanID")), "", dtChallan.Rows(i)("ChallanID")).ToString
            cboChallanList.Items.Add(strItem)
        Next
        GoTo out

err_:
        MsgBox("Error at frmChallan285 : LoadList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume out
out:
        Me.Cursor = Cursors.Default
    End Sub

End Class
