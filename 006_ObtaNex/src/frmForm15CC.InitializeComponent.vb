' The form came without its layout code: the plainest layout with the controls its code uses,
' one after another in a scrolling panel, each caption before its box (tab pages stay empty). The
' remittance grid has the ten columns its save, load and XML read.
Partial Class frmForm15CC

    ''' <summary>
    ''' Fills the form and scrolls, holding every control in XML order so they wrap with the window.
    ''' </summary>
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
        Me.btnImportXML.Text = "Import XML"
        Me.btnImportXML.AutoSize = True
        Me.btnImportXML.Name = "btnImportXML"
        Me.btnValidateXml.Text = "Validate XML"
        Me.btnValidateXml.AutoSize = True
        Me.btnValidateXml.Name = "btnValidateXml"
        Me.btnGenerateXML.Text = "Generate XML"
        Me.btnGenerateXML.AutoSize = True
        Me.btnGenerateXML.Name = "btnGenerateXML"
        Me.btnValidateData.Text = "Validate Data"
        Me.btnValidateData.AutoSize = True
        Me.btnValidateData.Name = "btnValidateData"
        Me.btnClose.Text = "Close"
        Me.btnClose.Name = "btnClose"
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.Name = "btnPreview"
        Me.btnSave.Text = "Save"
        Me.btnSave.Name = "btnSave"
        Me.lblAssesseeNo.AutoSize = True
        Me.lblAssesseeNo.Visible = False
        Me.lblAssesseeNo.Name = "lblAssesseeNo"
        Me.cboQuarter.Items.AddRange(New Object() {"Q1", "Q2", "Q3", "Q4"})
        Me.cboQuarter.Name = "cboQuarter"
        Me.Label3.AutoSize = True
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Quarter"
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
        Me.Label24.Text = "PAN of Authorised Dealer"
        Me.cboCountry.Items.AddRange(New Object() {"2-United States", "93-AFGHANISTAN", "1907-ALASKA", "355-ALBANIA", "213-ALGERIA", "376- AndORRA", "244-ANGOLA", "1264-ANGUILLA", "1268-ANTIGUA", "54-ARGENTINA", "374-ARMENIA", "297-ARUBA", "247-ASCENSION", "61-AUSTRALIA", "43-AUSTRIA", "994-AZERBAIJAN REPUBLIC", "351-AZORES", "1242-BAHAMAS", "973-BAHARIN", "880-BANGLADESH", "1246-BARBADOS", "375-BELARUS", "32-BELGIUM", "501-BELIZE", "229-BENIN", "975-BHUTAN", "591-BOLIVIA", "387-BOSNIA & HERZEGOVINA", "267-BOTSWANA, REPUBLIC OF", "55-BRAZIL", "673-BRUNEI", "359-BULGARIA", "226-BURKINA FASSO", "257-BURUNDI", "1-CANADA", "34-CANARY ISLAND", "238-CAPE VERDE", "1345-CAYMAN ISLAND", "236-CENTRAL AFRICAN REPUBLIC", "56-CHILE", "86-CHINA", "27-CISKEI", "672-COCOSKEELING ISLAND", "57-COLOMBIA", "682-COOK ISLAND", "506-COSTA RICA", "385-CROATIA", "53-CUBA", "357-CYPRUS", "420-CZECH REPUBLIC", "246-DIEGO GARCIA", "253-DJIBOUTI", "1809-DOMANICCAN REPUBLIC", "1767-DOMINICA ISLAND", "670-EAST TIMOR", "20-EGYPT", "503-EL SALVADOR", "240-EQUATORIAL GUINEA", "291-ERITREA", "372-ESTONIA", "251-ETHIOPIA", "500-FALKLAND ISLAND", "298-FAROE ISLAND", "679-FIJI REPUBLIC", "358-FINLAND", "689-FR POLYNESIA", "33-FRANCE", "594-FRENCH GUIANA", "241-GABONESE REPUBLIC", "220-GAMBIA", "995-GEORGIA", "350-GIBRALTOR", "299-GREENLAND", "590-GUADELOPE", "502-GUATEMALA", "245-GUINEA BISSAU", "224-GUINEA REPUBLIC", "592-GUYANA REPUBLIC", "509-HAITI REPUBLIC", "1808-HAWAII", "36-HUNGARY", "354-ICELAND", "91-INDIA", "62-INDONESIA", "98-IRAN", "964-IRAQ", "353-IRELAND", "972-ISRAEL", "39-ITALY", "225-IVORY COAST (COTE D' IVORIE)", "1876-JAMAICA", "81-JAPAN", "962-JORDAN", "855-KAMPUCHEA (CAMBODIA)", "7-KAZAKISTAN", "254-KENYA", "996-KIRGHISTAN", "686-KIRIBATI", "965-KUWAIT", "856-LAOS", "371-LATVIA", "961-LEBANON", "266-LESOTHO", "231-LIBERIA", "218-LIBYA", "423-LIECHTENSTEIN", "370-LITHVANIA", "389-MACEDONIA", "265-MALAWI", "60-MALAYSIA", "960-MALDIVES", "223-MALI", "356-MALTA", "976-MANGOLIA", "1670-MARIANA ISLAND", "692-MARSHALL ISLAND", "596-MARTINIQUE", "222-MAURITANIA", "230-MAURITIUS", "269-MAYOTTE", "52-MEXICO", "691-MICRONESIA", "1664-MONTSERRAT", "258-MOZAMBIQUE", "264-NAMIBIA", "977-NEPAL", "31-NETHERLANDS", "599-NETHERLANDS ANTHILLES", "687-NEW CALEDONIA", "64-NEW ZEALAND", "505-NICARAGUA", "227-NIGER", "234-NIGERIA", "683-NIUE ISLAND", "850-NORTH KOREA", "92-PAKISTAN", "680-PALAU", "970-PALESTINE", "507-PANAMA", "675-PAPUA NEW GUINEA", "595-PARAGUAY", "51-PERU", "63-PHILIPPINES", "48-POLAND", "1787-PUERTO RICO", "974-QATAR", "262-REUNION", "40-ROMANIA", "250-RWANDESE REPUBLIC", "684-SAMOA AMERICAN", "685-SAMOA WESTERN", "378-SAN MARINO", "966-SAUDI ARABIA", "221-SENEGAL", "248-SEYCHELLES", "232-SIERRALEONE", "65-SINGAPORE", "421-SLOVAK REPUBLIC", "386-SLOVENIA", "677-SOLOMAN ISLAND", "252-SOMALIA DEMOCRATIC REPUBLIC", "82-SOUTH KOREA", "94-SRILANKA", "290-ST.HELENA", "1869-ST. KITTS/NAVIS ISLAND", "1758-ST.LUCIA", "508-ST. PIERRE & MIQUELIOM", "239-ST. TOME & PRINCEP", "1784-ST. VINCENT & THE GRENADIAN", "249-SUDAN", "597-SURINAM", "268-SWAZILAND", "41-SWITZERLAND", "963-SYRIA", "886-TAIWAN", "255-TANZANIA", "992-TAZAKISTAN", "66-THAILAND", "228-TOGOLESE REPUBLIC", "690-TOKELAU ISLAND", "1868-TRINIDAD & TOBAGO", "216-TUNISIA", "90-TURKEY", "993-TURKMENISTAN", "1649-TURKS & CAICOS ISLANDS", "688-TUVALU", "971-UAE", "44-UNITED KINGDOM", "380-UKRAINE", "998-UZBEKISTAN", "678-VANAUTU", "58-VENEZUELA", "84-VIETNAM", "1284-VIRGIN ISLAND (BRI)", "1340-VIRGIN ISLAND (USA)", "681-WALLIS & FUTUNA ISLAND", "381-YUGOSLAVIA", "243-ZAIRE", "260-ZAMBIA", "263-ZIMBABWE", "1441-BERMUDA", "237-CAMEROON", "235-CHAD", "242-CONGO", "45-DENMARK", "593-ECUADOR", "49-GERMANY", "233-GHANA", "30-GREECE", "1473-GRENEDA", "1671-GUAM", "504-HONDURAS", "852-HONGKONG", "352-LUXUMBURG", "853-MACAO", "261-MADAGASCAR", "373-MOLDOVA", "377-MONACO", "212-MOROCCO", "95-MYANMAR", "674-NAURU", "47-NORWAY", "968-OMAN", "46-SWEDEN", "676-TONGA", "598-URUGUAY", "967-YEMEN", "382-MONTENEGRO", "211-SOUTH SUDAN", "9999-Others"})
        Me.cboCountry.Name = "cboCountry"
        Me.cboState.Items.AddRange(New Object() {"01-Andaman and Nicobar islands", "02-Andhra Pradesh", "03-Arunachal Pradesh", "04-Assam", "05-Bihar", "06-Chandigarh", "07-Dadra Nagar and Haveli", "08-Daman and Diu", "09- Delhi", "10- Goa", "11-Gujarat", "12- Haryana", "13- Himachal Pradesh", "14-Jammu and Kashmir", "15- Karnataka", "16- Kerala", "17- Lakshadweep", "18-Madhya Pradesh", "19-Maharashtra", "20-Manipur", "21-meghalaya", "22-Mizoram", "23-Nagaland", "24- Orissa", "25- Pondicherry", "26- Punjab", "27-Rajasthan", "28- Sikkim", "29-Tamil Nadu", "30- Tripura", "31-Uttar Pradesh", "32- West Bengal", "33- Chattisgarh", "34- Uttaranchal", "35- Jharkhand", "36- Telangana", "37- Ladakh", "99- Foreign"})
        Me.cboState.Name = "cboState"
        Me.txtPlace.Name = "txtPlace"
        Me.Label5.AutoSize = True
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Place"
        Me.txtDesignation.Name = "txtDesignation"
        Me.Label6.AutoSize = True
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Designation"
        Me.txtDeclarationName.Name = "txtDeclarationName"
        Me.Label23.AutoSize = True
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Declaration: I (Name)"
        Me.txtEmployerName.Name = "txtEmployerName"
        Me.Label10.AutoSize = True
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Name of Authorised Dealer"
        Me.txtFatherinfo.Name = "txtFatherinfo"
        Me.Label8.AutoSize = True
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Son / Daughter of"
        Me.Label7.AutoSize = True
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Date"
        Me.Label9.AutoSize = True
        Me.Label9.Name = "Label9"
        Me.Label11.AutoSize = True
        Me.Label11.Name = "Label11"
        Me.txtpin.Name = "txtpin"
        Me.Label15.AutoSize = True
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "PIN Code"
        Me.txtVerifiedName.Name = "txtVerifiedName"
        Me.Label17.AutoSize = True
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Verification: Name"
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "State"
        Me.txtCity.Name = "txtCity"
        Me.Label12.AutoSize = True
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Town / City / District"
        Me.Label14.AutoSize = True
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Country"
        Me.Label19.AutoSize = True
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Verification: PAN"
        Me.txtRoad.Name = "txtRoad"
        Me.Label21.AutoSize = True
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Road / Street / Lane / Post Office"
        Me.txtArea.Name = "txtArea"
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Area / Locality"
        Me.Label18.AutoSize = True
        Me.Label18.Name = "Label18"
        Me.Label22.AutoSize = True
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Name of Premises / Building / Village"
        Me.Label16.AutoSize = True
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Flat / Door / Block No."
        Me.txtflat.Name = "txtflat"
        Me.TabPage2.Name = "TabPage2"
        Me.sprChallan.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprChallan_Sheet1})
        Me.sprChallan.Size = New System.Drawing.Size(1100, 220)
        Me.sprChallan.Name = "sprChallan"
        Me.sprChallan_Sheet1.ColumnCount = 10
        Me.sprChallan_Sheet1.Columns.Default.Width = 80.0!
        Me.sprChallan_Sheet1.ColumnHeader.Rows.Get(0).Height = 48.0!
        Me.sprChallan_Sheet1.Columns.Get(0).Label = "Name of Remitter"
        Me.sprChallan_Sheet1.Columns.Get(1).Label = "PAN/TAN Available (Yes/No)"
        Me.sprChallan_Sheet1.Columns.Get(2).Label = "PAN/TAN of Remitter"
        Me.sprChallan_Sheet1.Columns.Get(3).Label = "Name of Remittee"
        Me.sprChallan_Sheet1.Columns.Get(4).Label = "PAN of Remittee"
        Me.sprChallan_Sheet1.Columns.Get(5).Label = "Amount of Remittance"
        Me.sprChallan_Sheet1.Columns.Get(6).Label = "Date of Remittance"
        Me.sprChallan_Sheet1.Columns.Get(7).Label = "Country of Remittance (Name-Code)"
        Me.sprChallan_Sheet1.Columns.Get(8).Label = "Purpose Code as per RBI"
        Me.sprChallan_Sheet1.Columns.Get(9).Label = "Acknowledgement No."
        Me.sprChallan_Sheet1.Columns.Get(0).Width = 150.0!
        Me.sprChallan_Sheet1.Columns.Get(3).Width = 150.0!
        Me.sprChallan_Sheet1.Columns.Get(7).Width = 140.0!
        Me.sprChallan_Sheet1.Columns.Get(9).Width = 120.0!
        Me.TabPage3.Name = "TabPage3"
        Me.sprValidation.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprValidation_Sheet1})
        Me.sprValidation.Size = New System.Drawing.Size(900, 220)
        Me.sprValidation.Name = "sprValidation"
        Me.sprValidation_Sheet1.Columns.Get(0).Label = "Validation Errors"
        Me.sprValidation_Sheet1.Columns.Get(0).Width = 860.0!
        Me.Label4.AutoSize = True
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Financial Year"
        Me.lblFY.AutoSize = True
        Me.lblFY.Name = "lblFY"
        Me.cboReturnType.Items.AddRange(New Object() {"Original", "Correction"})
        Me.cboReturnType.Name = "cboReturnType"
        Me.Label25.AutoSize = True
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Return Type"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        ' Each caption stands before its box, in the order of the XML the form writes: the period, the dealer
        ' and address, the remittances, the verification.
        Me.pnlLayout.Controls.Add(Me.btnImportXML)
        Me.pnlLayout.Controls.Add(Me.btnValidateXml)
        Me.pnlLayout.Controls.Add(Me.btnGenerateXML)
        Me.pnlLayout.Controls.Add(Me.btnValidateData)
        Me.pnlLayout.Controls.Add(Me.btnClose)
        Me.pnlLayout.Controls.Add(Me.btnPreview)
        Me.pnlLayout.Controls.Add(Me.btnSave)
        Me.pnlLayout.Controls.Add(Me.lblAssesseeNo)
        Me.pnlLayout.Controls.Add(Pair(Me.Label3, Me.cboQuarter))
        Me.pnlLayout.Controls.Add(Pair(Me.Label4, Me.lblFY))
        Me.pnlLayout.Controls.Add(Pair(Me.Label25, Me.cboReturnType))
        Me.pnlLayout.Controls.Add(Me.TabControl1)
        Me.pnlLayout.Controls.Add(Pair(Me.Label10, Me.txtEmployerName))
        Me.pnlLayout.Controls.Add(Pair(Me.Label24, Me.txtPAN))
        Me.pnlLayout.Controls.Add(Pair(Me.Label16, Me.txtflat))
        Me.pnlLayout.Controls.Add(Pair(Me.Label22, Me.txtPremise))
        Me.pnlLayout.Controls.Add(Pair(Me.Label21, Me.txtRoad))
        Me.pnlLayout.Controls.Add(Pair(Me.Label20, Me.txtArea))
        Me.pnlLayout.Controls.Add(Pair(Me.Label12, Me.txtCity))
        Me.pnlLayout.Controls.Add(Pair(Me.Label13, Me.cboState))
        Me.pnlLayout.Controls.Add(Pair(Me.Label14, Me.cboCountry))
        Me.pnlLayout.Controls.Add(Pair(Me.Label15, Me.txtpin))
        Me.pnlLayout.Controls.Add(Me.sprChallan)
        Me.pnlLayout.Controls.Add(Pair(Me.Label23, Me.txtDeclarationName))
        Me.pnlLayout.Controls.Add(Pair(Me.Label8, Me.txtFatherinfo))
        Me.pnlLayout.Controls.Add(Pair(Me.Label6, Me.txtDesignation))
        Me.pnlLayout.Controls.Add(Pair(Me.Label17, Me.txtVerifiedName))
        Me.pnlLayout.Controls.Add(Pair(Me.Label19, Me.txtVerificationPAN))
        Me.pnlLayout.Controls.Add(Pair(Me.Label5, Me.txtPlace))
        Me.pnlLayout.Controls.Add(Pair(Me.Label7, Me.txtDate))
        Me.pnlLayout.Controls.Add(Me.Label1)
        Me.pnlLayout.Controls.Add(Me.Label2)
        Me.pnlLayout.Controls.Add(Me.Label9)
        Me.pnlLayout.Controls.Add(Me.Label11)
        Me.pnlLayout.Controls.Add(Me.Label18)
        Me.pnlLayout.Controls.Add(Me.sprValidation)
        Me.pnlLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLayout.AutoScroll = True
        Me.pnlLayout.Name = "pnlLayout"
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.pnlLayout)
        Me.Name = "frmForm15CC"
        Me.Text = "Form 15CC"
        Me.ResumeLayout(False)
    End Sub

    ' A caption and its box kept together as the window wraps.
    Private Function Pair(label As Label, box As Control) As FlowLayoutPanel
        ' AutoSize makes each pair's panel fit its caption and box, so the two wrap as one unit.
        Dim panel As New FlowLayoutPanel With {.AutoSize = True}
        panel.Controls.AddRange(New Control() {label, box})
        Return panel
    End Function

End Class
