Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15CANew))
        Me.cboBRemitterCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemitterCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRemitterCountry.FormattingEnabled = True
        Me.cboBRemitterCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboBRemitterCountry.Location = New System.Drawing.Point(592, 181)
        Me.cboBRemitterCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemitterCountry.Name = "cboBRemitterCountry"
        Me.cboBRemitterCountry.Size = New System.Drawing.Size(269, 27)
        Me.cboBRemitterCountry.TabIndex = 502
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(285, 158)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 20)
        Me.Label52.TabIndex = 518
        Me.Label52.Text = "State"
        '
        'txtBRemitterCity
        '
        Me.txtBRemitterCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterCity.Location = New System.Drawing.Point(7, 181)
        Me.txtBRemitterCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterCity.Name = "txtBRemitterCity"
        Me.txtBRemitterCity.Size = New System.Drawing.Size(274, 26)
        Me.txtBRemitterCity.TabIndex = 500
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(3, 158)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(143, 20)
        Me.Label53.TabIndex = 517
        Me.Label53.Text = "Town/City/District"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(588, 103)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(192, 20)
        Me.Label54.TabIndex = 516
        Me.Label54.Text = " Road/Street/Post Office"
        '
        'txtBRoad
        '
        Me.txtBRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRoad.Location = New System.Drawing.Point(592, 127)
        Me.txtBRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRoad.Name = "txtBRoad"
        Me.txtBRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtBRoad.TabIndex = 498
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(869, 103)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(107, 20)
        Me.Label55.TabIndex = 515
        Me.Label55.Text = "Area/Locality"
        '
        'txtBRemitterArea
        '
        Me.txtBRemitterArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterArea.Location = New System.Drawing.Point(872, 127)
        Me.txtBRemitterArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterArea.Name = "txtBRemitterArea"
        Me.txtBRemitterArea.Size = New System.Drawing.Size(253, 26)
        Me.txtBRemitterArea.TabIndex = 499
        '
        'cboBRemitterState
        '
        Me.cboBRemitterState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemitterState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRemitterState.FormattingEnabled = True
        Me.cboBRemitterState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboBRemitterState.Location = New System.Drawing.Point(287, 181)
        Me.cboBRemitterState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemitterState.Name = "cboBRemitterState"
        Me.cboBRemitterState.Size = New System.Drawing.Size(292, 27)
        Me.cboBRemitterState.TabIndex = 501
        '
        'txtBRemitterEmail
        '
        Me.txtBRemitterEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterEmail.Location = New System.Drawing.Point(7, 238)
        Me.txtBRemitterEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterEmail.Name = "txtBRemitterEmail"
        Me.txtBRemitterEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtBRemitterEmail.TabIndex = 504
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.Location = New System.Drawing.Point(7, 213)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(118, 20)
        Me.Label56.TabIndex = 514
        Me.Label56.Text = "Email Address"
        '
        'txtBTANOfRemitter
        '
        Me.txtBTANOfRemitter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBTANOfRemitter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBTANOfRemitter.Location = New System.Drawing.Point(872, 75)
        Me.txtBTANOfRemitter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBTANOfRemitter.Name = "txtBTANOfRemitter"
        Me.txtBTANOfRemitter.Size = New System.Drawing.Size(253, 26)
        Me.txtBTANOfRemitter.TabIndex = 495
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(867, 47)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(130, 20)
        Me.Label57.TabIndex = 513
        Me.Label57.Text = "TAN of Remitter"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(284, 213)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(86, 20)
        Me.Label58.TabIndex = 512
        Me.Label58.Text = "Phone No."
        '
        'txtBRemitterPhone
        '
        Me.txtBRemitterPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterPhone.Location = New System.Drawing.Point(287, 238)
        Me.txtBRemitterPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterPhone.Name = "txtBRemitterPhone"
        Me.txtBRemitterPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtBRemitterPhone.TabIndex = 505
        '
        'txtBRemitterPremises
        '
        Me.txtBRemitterPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterPremises.Location = New System.Drawing.Point(287, 127)
        Me.txtBRemitterPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterPremises.Name = "txtBRemitterPremises"
        Me.txtBRemitterPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtBRemitterPremises.TabIndex = 497
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(284, 103)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(278, 20)
        Me.Label59.TabIndex = 511
        Me.Label59.Text = "Name of Premises /Building/ Village"
        '
        'txtBRemitterPIN
        '
        Me.txtBRemitterPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterPIN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterPIN.Location = New System.Drawing.Point(872, 181)
        Me.txtBRemitterPIN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterPIN.Name = "txtBRemitterPIN"
        Me.txtBRemitterPIN.Size = New System.Drawing.Size(253, 26)
        Me.txtBRemitterPIN.TabIndex = 503
        '
        'txtBRemitterFlat
        '
        Me.txtBRemitterFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemitterFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemitterFlat.Location = New System.Drawing.Point(5, 127)
        Me.txtBRemitterFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemitterFlat.Name = "txtBRemitterFlat"
        Me.txtBRemitterFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtBRemitterFlat.TabIndex = 496
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(3, 103)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(156, 20)
        Me.Label60.TabIndex = 510
        Me.Label60.Text = "Flat/Door/Block No."
        '
        'txtBNameOfRemitter
        '
        Me.txtBNameOfRemitter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBNameOfRemitter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBNameOfRemitter.Location = New System.Drawing.Point(7, 75)
        Me.txtBNameOfRemitter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBNameOfRemitter.Name = "txtBNameOfRemitter"
        Me.txtBNameOfRemitter.Size = New System.Drawing.Size(577, 26)
        Me.txtBNameOfRemitter.TabIndex = 493
        '
        'txtBPANOfRemitter
        '
        Me.txtBPANOfRemitter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBPANOfRemitter.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBPANOfRemitter.Location = New System.Drawing.Point(592, 75)
        Me.txtBPANOfRemitter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBPANOfRemitter.Name = "txtBPANOfRemitter"
        Me.txtBPANOfRemitter.Size = New System.Drawing.Size(266, 26)
        Me.txtBPANOfRemitter.TabIndex = 494
        '
        'cboBRemitterStatus
        '
        Me.cboBRemitterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemitterStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRemitterStatus.FormattingEnabled = True
        Me.cboBRemitterStatus.Items.AddRange(New Object() {"Select", "COMPANY", "FIRM", "INDIVIDUAL", "OTHERS"})
        Me.cboBRemitterStatus.Location = New System.Drawing.Point(592, 236)
        Me.cboBRemitterStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemitterStatus.Name = "cboBRemitterStatus"
        Me.cboBRemitterStatus.Size = New System.Drawing.Size(269, 27)
        Me.cboBRemitterStatus.TabIndex = 506
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(591, 47)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(131, 20)
        Me.Label61.TabIndex = 509
        Me.Label61.Text = "PAN of Remitter"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(3, 47)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(152, 20)
        Me.Label62.TabIndex = 508
        Me.Label62.Text = "Name of Remitter *"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(589, 213)
        Me.Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(57, 20)
        Me.Label63.TabIndex = 507
        Me.Label63.Text = "Status"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(0, 2)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(1299, 19)
        Me.Label48.TabIndex = 80
        Me.Label48.Text = "Section-A - General Information"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(0, 23)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(1299, 19)
        Me.Label47.TabIndex = 79
        Me.Label47.Text = resources.GetString("Label47.Text")
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.btnFillC2)
        Me.TabPage3.Controls.Add(Me.btnFillC1)
        Me.TabPage3.Controls.Add(Me.mskCVerDate)
        Me.TabPage3.Controls.Add(Me.Label253)
        Me.TabPage3.Controls.Add(Me.txtCVerPlace)
        Me.TabPage3.Controls.Add(Me.Label252)
        Me.TabPage3.Controls.Add(Me.Label251)
        Me.TabPage3.Controls.Add(Me.Label250)
        Me.TabPage3.Controls.Add(Me.cboCVerMyOur)
        Me.TabPage3.Controls.Add(Me.Label249)
        Me.TabPage3.Controls.Add(Me.Label248)
        Me.TabPage3.Controls.Add(Me.cboCVerIWe5)
        Me.TabPage3.Controls.Add(Me.Label247)
        Me.TabPage3.Controls.Add(Me.Label246)
        Me.TabPage3.Controls.Add(Me.Label245)
        Me.TabPage3.Controls.Add(Me.cboCVerIWe4)
        Me.TabPage3.Controls.Add(Me.Label244)
        Me.TabPage3.Controls.Add(Me.cboCVerIWe3)
        Me.TabPage3.Controls.Add(Me.Label243)
        Me.TabPage3.Controls.Add(Me.Label242)
        Me.TabPage3.Controls.Add(Me.Label241)
        Me.TabPage3.Controls.Add(Me.Label240)
        Me.TabPage3.Controls.Add(Me.cboCVerIWe2)
        Me.TabPage3.Controls.Add(Me.Label239)
        Me.TabPage3.Controls.Add(Me.Label238)
        Me.TabPage3.Controls.Add(Me.Label237)
        Me.TabPage3.Controls.Add(Me.Label236)
        Me.TabPage3.Controls.Add(Me.TextBox45)
        Me.TabPage3.Controls.Add(Me.Label235)
        Me.TabPage3.Controls.Add(Me.Label234)
        Me.TabPage3.Controls.Add(Me.TextBox44)
        Me.TabPage3.Controls.Add(Me.Label233)
        Me.TabPage3.Controls.Add(Me.TextBox43)
        Me.TabPage3.Controls.Add(Me.Label232)
        Me.TabPage3.Controls.Add(Me.cboCVerIWe1)
        Me.TabPage3.Controls.Add(Me.Label231)
        Me.TabPage3.Controls.Add(Me.Label230)
        Me.TabPage3.Controls.Add(Me.cboCTDSRate)
        Me.TabPage3.Controls.Add(Me.mskCTDSDate)
        Me.TabPage3.Controls.Add(Me.Label329)
        Me.TabPage3.Controls.Add(Me.Label335)
        Me.TabPage3.Controls.Add(Me.Label330)
        Me.TabPage3.Controls.Add(Me.txtCActualTDS)
        Me.TabPage3.Controls.Add(Me.txtCTDSForeign)
        Me.TabPage3.Controls.Add(Me.Label334)
        Me.TabPage3.Controls.Add(Me.Label328)
        Me.TabPage3.Controls.Add(Me.txtCRate)
        Me.TabPage3.Controls.Add(Me.Label331)
        Me.TabPage3.Controls.Add(Me.txtCTDSINR)
        Me.TabPage3.Controls.Add(Me.Label229)
        Me.TabPage3.Controls.Add(Me.txtCOSReason)
        Me.TabPage3.Controls.Add(Me.Label224)
        Me.TabPage3.Controls.Add(Me.Label225)
        Me.TabPage3.Controls.Add(Me.cboCTaxable)
        Me.TabPage3.Controls.Add(Me.txtCOSRate)
        Me.TabPage3.Controls.Add(Me.Label226)
        Me.TabPage3.Controls.Add(Me.Label227)
        Me.TabPage3.Controls.Add(Me.txtCOSNature)
        Me.TabPage3.Controls.Add(Me.cboCOS)
        Me.TabPage3.Controls.Add(Me.Label228)
        Me.TabPage3.Controls.Add(Me.txtCCGBasis)
        Me.TabPage3.Controls.Add(Me.Label218)
        Me.TabPage3.Controls.Add(Me.txtCSTCG)
        Me.TabPage3.Controls.Add(Me.Label221)
        Me.TabPage3.Controls.Add(Me.Label222)
        Me.TabPage3.Controls.Add(Me.txtCLTCG)
        Me.TabPage3.Controls.Add(Me.cboCCG)
        Me.TabPage3.Controls.Add(Me.Label223)
        Me.TabPage3.Controls.Add(Me.txtCBPBasis)
        Me.TabPage3.Controls.Add(Me.Label219)
        Me.TabPage3.Controls.Add(Me.Label220)
        Me.TabPage3.Controls.Add(Me.txtCBPIncome)
        Me.TabPage3.Controls.Add(Me.cboCBP)
        Me.TabPage3.Controls.Add(Me.Label217)
        Me.TabPage3.Controls.Add(Me.txtCRoyaltyTDSRate)
        Me.TabPage3.Controls.Add(Me.Label214)
        Me.TabPage3.Controls.Add(Me.txtCRoyaltyArtical)
        Me.TabPage3.Controls.Add(Me.Label215)
        Me.TabPage3.Controls.Add(Me.cboTechServices)
        Me.TabPage3.Controls.Add(Me.Label216)
        Me.TabPage3.Controls.Add(Me.txtCDTAATAx)
        Me.TabPage3.Controls.Add(Me.Label203)
        Me.TabPage3.Controls.Add(Me.txtCTaxableIncomeDTAA)
        Me.TabPage3.Controls.Add(Me.Label204)
        Me.TabPage3.Controls.Add(Me.txtCDTAAArtical)
        Me.TabPage3.Controls.Add(Me.Label210)
        Me.TabPage3.Controls.Add(Me.txtCRelDTAA)
        Me.TabPage3.Controls.Add(Me.Label211)
        Me.TabPage3.Controls.Add(Me.Label212)
        Me.TabPage3.Controls.Add(Me.Label213)
        Me.TabPage3.Controls.Add(Me.cboCResCertificate)
        Me.TabPage3.Controls.Add(Me.Label202)
        Me.TabPage3.Controls.Add(Me.Label205)
        Me.TabPage3.Controls.Add(Me.Label206)
        Me.TabPage3.Controls.Add(Me.txtCITSec)
        Me.TabPage3.Controls.Add(Me.Label207)
        Me.TabPage3.Controls.Add(Me.txtCAmtChargeableToTax)
        Me.TabPage3.Controls.Add(Me.Label208)
        Me.TabPage3.Controls.Add(Me.txtCTaxLiability)
        Me.TabPage3.Controls.Add(Me.Label209)
        Me.TabPage3.Controls.Add(Me.txtCBasis)
        Me.TabPage3.Controls.Add(Me.Label201)
        Me.TabPage3.Controls.Add(Me.Label200)
        Me.TabPage3.Controls.Add(Me.Label199)
        Me.TabPage3.Controls.Add(Me.cboCRemittanceGrossUp)
        Me.TabPage3.Controls.Add(Me.cboCRemittanceRBICode)
        Me.TabPage3.Controls.Add(Me.Label194)
        Me.TabPage3.Controls.Add(Me.Label195)
        Me.TabPage3.Controls.Add(Me.Label196)
        Me.TabPage3.Controls.Add(Me.txtCOtherNatureOfRemittance)
        Me.TabPage3.Controls.Add(Me.cboCNatureOfRemittanceCode)
        Me.TabPage3.Controls.Add(Me.Label197)
        Me.TabPage3.Controls.Add(Me.cboCNatureOfRemittance)
        Me.TabPage3.Controls.Add(Me.Label198)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceBSRCode)
        Me.TabPage3.Controls.Add(Me.Label192)
        Me.TabPage3.Controls.Add(Me.mskRemittanceDate)
        Me.TabPage3.Controls.Add(Me.Label193)
        Me.TabPage3.Controls.Add(Me.Label189)
        Me.TabPage3.Controls.Add(Me.cboCRemittanceNameOfBank)
        Me.TabPage3.Controls.Add(Me.Label190)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceOtherBank)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceBranchOfBank)
        Me.TabPage3.Controls.Add(Me.Label191)
        Me.TabPage3.Controls.Add(Me.Label186)
        Me.TabPage3.Controls.Add(Me.Label187)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceRemittanceAmountPayableForeign)
        Me.TabPage3.Controls.Add(Me.Label188)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceRemittanceAmountPayableINR)
        Me.TabPage3.Controls.Add(Me.Label182)
        Me.TabPage3.Controls.Add(Me.cboCRemittanceCurrency)
        Me.TabPage3.Controls.Add(Me.Label183)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceOtherCountry)
        Me.TabPage3.Controls.Add(Me.Label184)
        Me.TabPage3.Controls.Add(Me.cboCRemittanceCountry)
        Me.TabPage3.Controls.Add(Me.Label185)
        Me.TabPage3.Controls.Add(Me.txtCRemittanceOtherCurrency)
        Me.TabPage3.Controls.Add(Me.Label181)
        Me.TabPage3.Controls.Add(Me.txtCAOCertNo)
        Me.TabPage3.Controls.Add(Me.Label180)
        Me.TabPage3.Controls.Add(Me.mskCAOOrderDate)
        Me.TabPage3.Controls.Add(Me.Label179)
        Me.TabPage3.Controls.Add(Me.txtCAODesignation)
        Me.TabPage3.Controls.Add(Me.Label178)
        Me.TabPage3.Controls.Add(Me.txtCAOName)
        Me.TabPage3.Controls.Add(Me.Label177)
        Me.TabPage3.Controls.Add(Me.cboCAOSection)
        Me.TabPage3.Controls.Add(Me.Label176)
        Me.TabPage3.Controls.Add(Me.cboCAOYesNo)
        Me.TabPage3.Controls.Add(Me.Label175)
        Me.TabPage3.Controls.Add(Me.Label174)
        Me.TabPage3.Controls.Add(Me.txtCAccountantCertNo)
        Me.TabPage3.Controls.Add(Me.Label173)
        Me.TabPage3.Controls.Add(Me.mskCAccountantCertificateDate)
        Me.TabPage3.Controls.Add(Me.Label172)
        Me.TabPage3.Controls.Add(Me.txtCAccountantRegNo)
        Me.TabPage3.Controls.Add(Me.Label171)
        Me.TabPage3.Controls.Add(Me.Label163)
        Me.TabPage3.Controls.Add(Me.Label164)
        Me.TabPage3.Controls.Add(Me.cboCAccountantCountry)
        Me.TabPage3.Controls.Add(Me.Label165)
        Me.TabPage3.Controls.Add(Me.txtCAccountantCity)
        Me.TabPage3.Controls.Add(Me.Label166)
        Me.TabPage3.Controls.Add(Me.Label167)
        Me.TabPage3.Controls.Add(Me.txtCAccountantRoad)
        Me.TabPage3.Controls.Add(Me.Label168)
        Me.TabPage3.Controls.Add(Me.txtCAccountantArea)
        Me.TabPage3.Controls.Add(Me.cboCAccountantState)
        Me.TabPage3.Controls.Add(Me.txtCAccountantPremises)
        Me.TabPage3.Controls.Add(Me.Label169)
        Me.TabPage3.Controls.Add(Me.txtCAccountantPincode)
        Me.TabPage3.Controls.Add(Me.txtCAccountantFlat)
        Me.TabPage3.Controls.Add(Me.Label170)
        Me.TabPage3.Controls.Add(Me.txtCAccountantFirmName)
        Me.TabPage3.Controls.Add(Me.Label162)
        Me.TabPage3.Controls.Add(Me.txtCAccountantName)
        Me.TabPage3.Controls.Add(Me.Label161)
        Me.TabPage3.Controls.Add(Me.Label160)
        Me.TabPage3.Controls.Add(Me.txtCRemitteePrincipalPlaceOfBusiness)
        Me.TabPage3.Controls.Add(Me.Label159)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeRemittanceMadeOtherCountry)
        Me.TabPage3.Controls.Add(Me.Label146)
        Me.TabPage3.Controls.Add(Me.Label147)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeEMail)
        Me.TabPage3.Controls.Add(Me.Label148)
        Me.TabPage3.Controls.Add(Me.cboCRemitteeCountryRemittanceMade)
        Me.TabPage3.Controls.Add(Me.Label149)
        Me.TabPage3.Controls.Add(Me.txtCRemitteePhone)
        Me.TabPage3.Controls.Add(Me.Label150)
        Me.TabPage3.Controls.Add(Me.cboCRemitteeCountry)
        Me.TabPage3.Controls.Add(Me.Label151)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeCity)
        Me.TabPage3.Controls.Add(Me.Label152)
        Me.TabPage3.Controls.Add(Me.Label153)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeRoad)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeArea)
        Me.TabPage3.Controls.Add(Me.cboCRemitteeState)
        Me.TabPage3.Controls.Add(Me.Label154)
        Me.TabPage3.Controls.Add(Me.txtCRemitteePremises)
        Me.TabPage3.Controls.Add(Me.Label155)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeZipCode)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeFlat)
        Me.TabPage3.Controls.Add(Me.Label156)
        Me.TabPage3.Controls.Add(Me.txtCRemitteePAN)
        Me.TabPage3.Controls.Add(Me.Label157)
        Me.TabPage3.Controls.Add(Me.Label158)
        Me.TabPage3.Controls.Add(Me.txtCRemitteeName)
        Me.TabPage3.Controls.Add(Me.Label145)
        Me.TabPage3.Controls.Add(Me.cboCRemitterResStatus)
        Me.TabPage3.Controls.Add(Me.Label133)
        Me.TabPage3.Controls.Add(Me.Label134)
        Me.TabPage3.Controls.Add(Me.Label135)
        Me.TabPage3.Controls.Add(Me.cboCRemitterCountry)
        Me.TabPage3.Controls.Add(Me.Label136)
        Me.TabPage3.Controls.Add(Me.txtCRemitterCity)
        Me.TabPage3.Controls.Add(Me.Label137)
        Me.TabPage3.Controls.Add(Me.Label138)
        Me.TabPage3.Controls.Add(Me.txtCRemitterRoad)
        Me.TabPage3.Controls.Add(Me.Label139)
        Me.TabPage3.Controls.Add(Me.txtCRemitterArea)
        Me.TabPage3.Controls.Add(Me.cboCRemitterState)
        Me.TabPage3.Controls.Add(Me.txtCRemitterEmail)
        Me.TabPage3.Controls.Add(Me.Label140)
        Me.TabPage3.Controls.Add(Me.Label141)
        Me.TabPage3.Controls.Add(Me.txtCRemitterPhone)
        Me.TabPage3.Controls.Add(Me.txtCRemitterPremises)
        Me.TabPage3.Controls.Add(Me.Label142)
        Me.TabPage3.Controls.Add(Me.txtCRemitterPincode)
        Me.TabPage3.Controls.Add(Me.txtCRemitterFlat)
        Me.TabPage3.Controls.Add(Me.Label143)
        Me.TabPage3.Controls.Add(Me.cboCRemitterStatus)
        Me.TabPage3.Controls.Add(Me.Label144)
        Me.TabPage3.Controls.Add(Me.txtCRemitterPrincipalPlaceOfBusiness)
        Me.TabPage3.Controls.Add(Me.Label132)
        Me.TabPage3.Controls.Add(Me.txtCRemitterAONumber)
        Me.TabPage3.Controls.Add(Me.Label131)
        Me.TabPage3.Controls.Add(Me.txtCRemitterRangeCode)
        Me.TabPage3.Controls.Add(Me.Label130)
        Me.TabPage3.Controls.Add(Me.txtCRemitterAOType)
        Me.TabPage3.Controls.Add(Me.Label129)
        Me.TabPage3.Controls.Add(Me.txtCRemitterAOCode)
        Me.TabPage3.Controls.Add(Me.Label128)
        Me.TabPage3.Controls.Add(Me.txtCRemitterTAN)
        Me.TabPage3.Controls.Add(Me.Label125)
        Me.TabPage3.Controls.Add(Me.txtCRemitterName)
        Me.TabPage3.Controls.Add(Me.txtCRemitterPAN)
        Me.TabPage3.Controls.Add(Me.Label126)
        Me.TabPage3.Controls.Add(Me.Label127)
        Me.TabPage3.Controls.Add(Me.Label124)
        Me.TabPage3.Controls.Add(Me.Label123)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1304, 627)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Part-C"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnFillC2
        '
        Me.btnFillC2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillC2.Location = New System.Drawing.Point(291, 343)
        Me.btnFillC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillC2.Name = "btnFillC2"
        Me.btnFillC2.Size = New System.Drawing.Size(265, 30)
        Me.btnFillC2.TabIndex = 874
        Me.btnFillC2.Text = "Fill From Assessee Index"
        Me.btnFillC2.UseVisualStyleBackColor = True
        '
        'btnFillC1
        '
        Me.btnFillC1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillC1.Location = New System.Drawing.Point(289, 126)
        Me.btnFillC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillC1.Name = "btnFillC1"
        Me.btnFillC1.Size = New System.Drawing.Size(265, 30)
        Me.btnFillC1.TabIndex = 873
        Me.btnFillC1.Text = "Fill From Assessee Index"
        Me.btnFillC1.UseVisualStyleBackColor = True
        '
        'mskCVerDate
        '
        Me.mskCVerDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCVerDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.mskCVerDate.Location = New System.Drawing.Point(907, 2601)
        Me.mskCVerDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskCVerDate.Mask = "##/##/####"
        Me.mskCVerDate.Name = "mskCVerDate"
        Me.mskCVerDate.Size = New System.Drawing.Size(171, 25)
        Me.mskCVerDate.TabIndex = 872
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label253.Location = New System.Drawing.Point(787, 2602)
        Me.Label253.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(50, 20)
        Me.Label253.TabIndex = 871
        Me.Label253.Text = "Date:"
        '
        'txtCVerPlace
        '
        Me.txtCVerPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCVerPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtCVerPlace.Location = New System.Drawing.Point(105, 2601)
        Me.txtCVerPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCVerPlace.Name = "txtCVerPlace"
        Me.txtCVerPlace.Size = New System.Drawing.Size(314, 25)
        Me.txtCVerPlace.TabIndex = 870
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label252.Location = New System.Drawing.Point(7, 2601)
        Me.Label252.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(56, 20)
        Me.Label252.TabIndex = 869
        Me.Label252.Text = "Place:"
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.Location = New System.Drawing.Point(11, 2570)
        Me.Label251.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(322, 20)
        Me.Label251.TabIndex = 868
        Me.Label251.Text = "responsible for deduction of tax at source."
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.Location = New System.Drawing.Point(703, 2545)
        Me.Label250.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(390, 20)
        Me.Label250.TabIndex = 867
        Me.Label250.Text = "liability under the Income-tax Act, 1961 as a person"
        '
        'cboCVerMyOur
        '
        Me.cboCVerMyOur.FormattingEnabled = True
        Me.cboCVerMyOur.Items.AddRange(New Object() {"my", "our"})
        Me.cboCVerMyOur.Location = New System.Drawing.Point(647, 2542)
        Me.cboCVerMyOur.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerMyOur.Name = "cboCVerMyOur"
        Me.cboCVerMyOur.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerMyOur.TabIndex = 866
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.Location = New System.Drawing.Point(7, 2545)
        Me.Label249.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(613, 20)
        Me.Label249.TabIndex = 865
        Me.Label249.Text = " recipient of the above remittance as well as documents required for determining "
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.Location = New System.Drawing.Point(80, 2518)
        Me.Label248.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(1079, 20)
        Me.Label248.TabIndex = 864
        Me.Label248.Text = "further undertake to submit the requisite documents for enabling the income-tax a" &
    "uthorities to determine the nature and amount of income of the"
        '
        'cboCVerIWe5
        '
        Me.cboCVerIWe5.FormattingEnabled = True
        Me.cboCVerIWe5.Items.AddRange(New Object() {"I", "We"})
        Me.cboCVerIWe5.Location = New System.Drawing.Point(31, 2516)
        Me.cboCVerIWe5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerIWe5.Name = "cboCVerIWe5"
        Me.cboCVerIWe5.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerIWe5.TabIndex = 863
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.Location = New System.Drawing.Point(7, 2518)
        Me.Label247.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(22, 20)
        Me.Label247.TabIndex = 862
        Me.Label247.Text = "4."
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.Location = New System.Drawing.Point(7, 2492)
        Me.Label246.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(685, 20)
        Me.Label246.TabIndex = 861
        Me.Label246.Text = "provisions of penalty for the said default as per the provisions of the Income-ta" &
    "x Act, 1961. "
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.Location = New System.Drawing.Point(985, 2464)
        Me.Label245.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(209, 20)
        Me.Label245.TabIndex = 860
        Me.Label245.Text = "shall also be subject to the"
        '
        'cboCVerIWe4
        '
        Me.cboCVerIWe4.FormattingEnabled = True
        Me.cboCVerIWe4.Items.AddRange(New Object() {"I", "We"})
        Me.cboCVerIWe4.Location = New System.Drawing.Point(932, 2463)
        Me.cboCVerIWe4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerIWe4.Name = "cboCVerIWe4"
        Me.cboCVerIWe4.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerIWe4.TabIndex = 859
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.Location = New System.Drawing.Point(112, 2464)
        Me.Label244.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(792, 20)
        Me.Label244.TabIndex = 858
        Me.Label244.Text = "undertake to pay the amount of tax not deducted or not paid, as the case may be, " &
    "along with interest due. "
        '
        'cboCVerIWe3
        '
        Me.cboCVerIWe3.FormattingEnabled = True
        Me.cboCVerIWe3.Items.AddRange(New Object() {"I", "We"})
        Me.cboCVerIWe3.Location = New System.Drawing.Point(57, 2463)
        Me.cboCVerIWe3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerIWe3.Name = "cboCVerIWe3"
        Me.cboCVerIWe3.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerIWe3.TabIndex = 857
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.Location = New System.Drawing.Point(5, 2464)
        Me.Label243.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(58, 20)
        Me.Label243.TabIndex = 856
        Me.Label243.Text = "in full, "
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.Location = New System.Drawing.Point(7, 2439)
        Me.Label242.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(1190, 20)
        Me.Label242.TabIndex = 855
        Me.Label242.Text = "3.  In case where it is found that the tax actually deductible on the amount of r" &
    "emittance has not been deducted or after deduction has not been paid or not paid"
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.Location = New System.Drawing.Point(7, 2409)
        Me.Label241.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(206, 20)
        Me.Label241.TabIndex = 854
        Me.Label241.Text = "deduction of tax at source."
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.Location = New System.Drawing.Point(80, 2382)
        Me.Label240.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(1140, 20)
        Me.Label240.TabIndex = 853
        Me.Label240.Text = "certify that a certificate has been obtained from an accountant, particulars of wh" &
    "ich are given in this Form, certifying the amount, nature and correctness"
        '
        'cboCVerIWe2
        '
        Me.cboCVerIWe2.FormattingEnabled = True
        Me.cboCVerIWe2.Items.AddRange(New Object() {"I", "We"})
        Me.cboCVerIWe2.Location = New System.Drawing.Point(31, 2379)
        Me.cboCVerIWe2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerIWe2.Name = "cboCVerIWe2"
        Me.cboCVerIWe2.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerIWe2.TabIndex = 852
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.Location = New System.Drawing.Point(7, 2382)
        Me.Label239.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(22, 20)
        Me.Label239.TabIndex = 851
        Me.Label239.Text = "2."
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.Location = New System.Drawing.Point(7, 2299)
        Me.Label238.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(22, 20)
        Me.Label238.TabIndex = 850
        Me.Label238.Text = "1."
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.Location = New System.Drawing.Point(7, 2356)
        Me.Label237.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(410, 20)
        Me.Label237.TabIndex = 849
        Me.Label237.Text = "belief and no relevant information has been concealed"
        '
        'Label236
        '
        Me.Label236.AutoSize = True
        Me.Label236.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.Location = New System.Drawing.Point(428, 2326)
        Me.Label236.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(754, 20)
        Me.Label236.TabIndex = 848
        Me.Label236.Text = "(designation) solemnly declare that the information given above is true to the bes" &
    "t of knowledge and "
        '
        'TextBox45
        '
        Me.TextBox45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox45.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox45.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox45.Location = New System.Drawing.Point(105, 2325)
        Me.TextBox45.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(314, 25)
        Me.TextBox45.TabIndex = 847
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.Location = New System.Drawing.Point(5, 2327)
        Me.Label235.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(90, 20)
        Me.Label235.TabIndex = 846
        Me.Label235.Text = "capacity of"
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.Location = New System.Drawing.Point(1181, 2299)
        Me.Label234.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(50, 20)
        Me.Label234.TabIndex = 845
        Me.Label234.Text = "in the"
        '
        'TextBox44
        '
        Me.TextBox44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox44.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox44.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox44.Location = New System.Drawing.Point(776, 2298)
        Me.TextBox44.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.Size = New System.Drawing.Size(401, 25)
        Me.TextBox44.TabIndex = 844
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label233.Location = New System.Drawing.Point(423, 2299)
        Me.Label233.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(333, 20)
        Me.Label233.TabIndex = 843
        Me.Label233.Text = " (full name in block letters), son/daughter of"
        '
        'TextBox43
        '
        Me.TextBox43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox43.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox43.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox43.Location = New System.Drawing.Point(105, 2298)
        Me.TextBox43.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.Size = New System.Drawing.Size(314, 25)
        Me.TextBox43.TabIndex = 842
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.Location = New System.Drawing.Point(80, 2299)
        Me.Label232.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(24, 20)
        Me.Label232.TabIndex = 841
        Me.Label232.Text = "* ,"
        '
        'cboCVerIWe1
        '
        Me.cboCVerIWe1.FormattingEnabled = True
        Me.cboCVerIWe1.Items.AddRange(New Object() {"I", "We"})
        Me.cboCVerIWe1.Location = New System.Drawing.Point(31, 2298)
        Me.cboCVerIWe1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCVerIWe1.Name = "cboCVerIWe1"
        Me.cboCVerIWe1.Size = New System.Drawing.Size(47, 24)
        Me.cboCVerIWe1.TabIndex = 840
        '
        'Label231
        '
        Me.Label231.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label231.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label231.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label231.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub
End Class
