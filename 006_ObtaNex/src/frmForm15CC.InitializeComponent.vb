' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel (tab pages stay empty; menu items stand outside any strip).
Partial Class frmForm15CC

    Friend WithEvents pnlLayout As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New Panel()
        Me.Panel2 = New Panel()
        Me.btnImportXML = New Button()
        Me.btnValidateXml = New Button()
        Me.btnGenerateXML = New Button()
        Me.btnValidateData = New Button()
        Me.btnClose = New Button()
        Me.btnPreview = New Button()
        Me.btnSave = New Button()
        Me.lblAssesseeNo = New Label()
        Me.cboQuarter = New ComboBox()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.TabControl1 = New TabControl()
        Me.TabPage1 = New TabPage()
        Me.txtDate = New MaskedTextBox()
        Me.txtVerificationPAN = New MaskedTextBox()
        Me.txtPAN = New MaskedTextBox()
        Me.txtPremise = New TextBox()
        Me.Label24 = New Label()
        Me.cboCountry = New ComboBox()
        Me.cboState = New ComboBox()
        Me.txtPlace = New TextBox()
        Me.Label5 = New Label()
        Me.txtDesignation = New TextBox()
        Me.Label6 = New Label()
        Me.txtDeclarationName = New TextBox()
        Me.Label23 = New Label()
        Me.txtEmployerName = New TextBox()
        Me.Label10 = New Label()
        Me.txtFatherinfo = New TextBox()
        Me.Label8 = New Label()
        Me.Label7 = New Label()
        Me.Label9 = New Label()
        Me.Label11 = New Label()
        Me.txtpin = New TextBox()
        Me.Label15 = New Label()
        Me.txtVerifiedName = New TextBox()
        Me.Label17 = New Label()
        Me.Label13 = New Label()
        Me.txtCity = New TextBox()
        Me.Label12 = New Label()
        Me.Label14 = New Label()
        Me.Label19 = New Label()
        Me.txtRoad = New TextBox()
        Me.Label21 = New Label()
        Me.txtArea = New TextBox()
        Me.Label20 = New Label()
        Me.Label18 = New Label()
        Me.Label22 = New Label()
        Me.Label16 = New Label()
        Me.txtflat = New TextBox()
        Me.TabPage2 = New TabPage()
        Me.sprChallan = New FarPoint.Win.Spread.FpSpread()
        Me.sprChallan_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.TabPage3 = New TabPage()
        Me.sprValidation = New FarPoint.Win.Spread.FpSpread()
        Me.sprValidation_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label4 = New Label()
        Me.lblFY = New Label()
        Me.cboReturnType = New ComboBox()
        Me.Label25 = New Label()
        Me.pnlLayout = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.Panel1.Name = "Panel1"
        Me.Panel2.Name = "Panel2"
        Me.btnImportXML.Text = "ImportXML"
        Me.btnImportXML.Name = "btnImportXML"
        Me.btnValidateXml.Text = "ValidateXml"
        Me.btnValidateXml.Name = "btnValidateXml"
        Me.btnGenerateXML.Text = "GenerateXML"
        Me.btnGenerateXML.Name = "btnGenerateXML"
        Me.btnValidateData.Text = "ValidateData"
        Me.btnValidateData.Name = "btnValidateData"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Name = "cboQuarter"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label2.AutoSize = True
        Me.Label2.Name = "Label2"
        Me.Label1.AutoSize = True
        Me.Label1.Name = "Label1"
        Me.TabControl1.Size = New System.Drawing.Size(900, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabPage1.Name = "TabPage1"
        Me.txtDate.Name = "txtDate"
        Me.txtVerificationPAN.Name = "txtVerificationPAN"
        Me.txtPAN.Name = "txtPAN"
        Me.txtPremise.Name = "txtPremise"
        Me.Label24.AutoSize = True
        Me.Label24.Name = "Label24"
        Me.cboCountry.Name = "cboCountry"
        Me.cboState.Name = "cboState"
        Me.txtPlace.Name = "txtPlace"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.txtDesignation.Name = "txtDesignation"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.txtDeclarationName.Name = "txtDeclarationName"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.txtFatherinfo.Name = "txtFatherinfo"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.txtpin.Name = "txtpin"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.txtVerifiedName.Name = "txtVerifiedName"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.txtCity.Name = "txtCity"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.txtRoad.Name = "txtRoad"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.txtArea.Name = "txtArea"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.txtflat.Name = "txtflat"
        Me.TabPage2.Name = "TabPage2"
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(900, 220)
        Me.sprChallan.Name = "sprChallan"
        Me.TabPage3.Name = "TabPage3"
        Me.sprValidation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprValidation_Sheet1})
        Me.sprValidation.Size = New System.Drawing.Size(900, 220)
        Me.sprValidation.Name = "sprValidation"
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.lblFY.AutoSize = True
        Me.lblFY.Name = "lblFY"
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Correction"})
        Me.cboReturnType.Name = "cboReturnType"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.pnlLayout.Controls.Add(Me.btnImportXML)
        Me.pnlLayout.Controls.Add(Me.btnValidateXml)
        Me.pnlLayout.Controls.Add(Me.btnGenerateXML)
        Me.pnlLayout.Controls.Add(Me.btnValidateData)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Me.cboQuarter)
        Me.pnlLayout.Controls.Add(Me.Label3)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.TabControl1)
        Me.pnlLayout.Controls.Add(Me.txtDate)
        Me.pnlLayout.Controls.Add(Me.txtVerificationPAN)
        Me.pnlLayout.Controls.Add(Me.txtPAN)
        Me.pnlLayout.Controls.Add(Me.txtPremise)
        Me.pnlLayout.Controls.Add(Me.Label24)
        Me.pnlLayout.Controls.Add(Me.cboCountry)
        Me.pnlLayout.Controls.Add(Me.cboState)
        Me.pnlLayout.Controls.Add(Me.txtPlace)
        Me.pnlLayout.Controls.Add(Me.Label5)
        Me.pnlLayout.Controls.Add(Me.txtDesignation)
        Me.pnlLayout.Controls.Add(Me.Label6)
        Me.pnlLayout.Controls.Add(Me.txtDeclarationName)
        Me.pnlLayout.Controls.Add(Me.Label23)
        Me.pnlLayout.Controls.Add(Me.txtEmployerName)
        Me.pnlLayout.Controls.Add(Me.Label10)
        Me.pnlLayout.Controls.Add(Me.txtFatherinfo)
        Me.pnlLayout.Controls.Add(Me.Label8)
        Me.pnlLayout.Controls.Add(Me.Label7)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.txtpin)
        Me.pnlLayout.Controls.Add(Me.Label15)
        Me.pnlLayout.Controls.Add(Me.txtVerifiedName)
        Me.pnlLayout.Controls.Add(Me.Label17)
        Me.pnlLayout.Controls.Add(Me.Label13)
        Me.pnlLayout.Controls.Add(Me.txtCity)
        Me.pnlLayout.Controls.Add(Me.Label12)
        Me.pnlLayout.Controls.Add(Me.Label14)
        Me.pnlLayout.Controls.Add(Me.Label19)
        Me.pnlLayout.Controls.Add(Me.txtRoad)
        Me.pnlLayout.Controls.Add(Me.Label21)
        Me.pnlLayout.Controls.Add(Me.txtArea)
        Me.pnlLayout.Controls.Add(Me.Label20)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.Label22)
        Me.pnlLayout.Controls.Add(Me.Label16)
        Me.pnlLayout.Controls.Add(Me.txtflat)
        Me.pnlLayout.Controls.Add(Me.sprChallan)
        Me.pnlLayout.Controls.Add(Me.sprValidation)
        Me.pnlLayout.Controls.Add(Me.Label4)
        Me.pnlLayout.Controls.Add(Me.lblFY)
        Me.pnlLayout.Controls.Add(Me.cboReturnType)
        Me.pnlLayout.Controls.Add(Me.Label25)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmForm15CC"
        Me.Text = "Form 15CC"
        Me.ResumeLayout(False)
    End Sub

End Class
