Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15CANew))
        '
        'txtDRemitteeFlat
        '
        Me.txtDRemitteeFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeFlat.Name = "txtDRemitteeFlat"
        Me.txtDRemitteeFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitteeFlat.TabIndex = 529
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.Location = New System.Drawing.Point(4, 322)
        Me.Label295.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(156, 20)
        Me.Label295.TabIndex = 540
        Me.Label295.Text = "Flat/Door/Block No."
        '
        'txtDRemitteePAN
        '
        Me.txtDRemitteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteePAN.Location = New System.Drawing.Point(593, 292)
        Me.txtDRemitteePAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteePAN.Name = "txtDRemitteePAN"
        Me.txtDRemitteePAN.Size = New System.Drawing.Size(259, 22)
        Me.txtDRemitteePAN.TabIndex = 526
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label296.Location = New System.Drawing.Point(589, 268)
        Me.Label296.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(330, 20)
        Me.Label296.TabIndex = 528
        Me.Label296.Text = "PAN of recipient of remittance (if available)"
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.Location = New System.Drawing.Point(7, 268)
        Me.Label297.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(244, 20)
        Me.Label297.TabIndex = 527
        Me.Label297.Text = "Name of recipient of remittance"
        '
        'txtDRemitteeName
        '
        Me.txtDRemitteeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeName.Location = New System.Drawing.Point(8, 292)
        Me.txtDRemitteeName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeName.Name = "txtDRemitteeName"
        Me.txtDRemitteeName.Size = New System.Drawing.Size(577, 22)
        Me.txtDRemitteeName.TabIndex = 525
        '
        'Label298
        '
        Me.Label298.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label298.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label298.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label298.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label298.Location = New System.Drawing.Point(1, 246)
        Me.Label298.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(1298, 19)
        Me.Label298.TabIndex = 524
        Me.Label298.Text = resources.GetString("Label298.Text")
        '
        'cboDRemitterResStatus
        '
        Me.cboDRemitterResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitterResStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitterResStatus.FormattingEnabled = True
        Me.cboDRemitterResStatus.Items.AddRange(New Object() {"Select", "Domestic company", "Foreign company", "Resident", "Non-resident"})
        Me.cboDRemitterResStatus.Location = New System.Drawing.Point(868, 217)
        Me.cboDRemitterResStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitterResStatus.Name = "cboDRemitterResStatus"
        Me.cboDRemitterResStatus.Size = New System.Drawing.Size(252, 27)
        Me.cboDRemitterResStatus.TabIndex = 523
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label255.Location = New System.Drawing.Point(865, 192)
        Me.Label255.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(145, 20)
        Me.Label255.TabIndex = 522
        Me.Label255.Text = "Residential Status"
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.Location = New System.Drawing.Point(865, 137)
        Me.Label256.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(74, 20)
        Me.Label256.TabIndex = 521
        Me.Label256.Text = "Pin code"
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label257.Location = New System.Drawing.Point(587, 137)
        Me.Label257.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(67, 20)
        Me.Label257.TabIndex = 520
        Me.Label257.Text = "Country"
        '
        'btnFillD1
        '
        Me.btnFillD1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillD1.Location = New System.Drawing.Point(283, 23)
        Me.btnFillD1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillD1.Name = "btnFillD1"
        Me.btnFillD1.Size = New System.Drawing.Size(265, 30)
        Me.btnFillD1.TabIndex = 519
        Me.btnFillD1.Text = "Fill From Assessee Index"
        Me.btnFillD1.UseVisualStyleBackColor = True
        '
        'cboDRemitterCountry
        '
        Me.cboDRemitterCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitterCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitterCountry.FormattingEnabled = True
        Me.cboDRemitterCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboDRemitterCountry.Location = New System.Drawing.Point(588, 160)
        Me.cboDRemitterCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitterCountry.Name = "cboDRemitterCountry"
        Me.cboDRemitterCountry.Size = New System.Drawing.Size(269, 27)
        Me.cboDRemitterCountry.TabIndex = 502
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label271.Location = New System.Drawing.Point(281, 137)
        Me.Label271.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(48, 20)
        Me.Label271.TabIndex = 518
        Me.Label271.Text = "State"
        '
        'txtDRemitterCity
        '
        Me.txtDRemitterCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterCity.Location = New System.Drawing.Point(3, 160)
        Me.txtDRemitterCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterCity.Name = "txtDRemitterCity"
        Me.txtDRemitterCity.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitterCity.TabIndex = 500
        '
        'Label272
        '
        Me.Label272.AutoSize = True
        Me.Label272.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label272.Location = New System.Drawing.Point(-1, 137)
        Me.Label272.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(143, 20)
        Me.Label272.TabIndex = 517
        Me.Label272.Text = "Town/City/District"
        '
        'Label273
        '
        Me.Label273.AutoSize = True
        Me.Label273.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label273.Location = New System.Drawing.Point(584, 82)
        Me.Label273.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(192, 20)
        Me.Label273.TabIndex = 516
        Me.Label273.Text = " Road/Street/Post Office"
        '
        'txtDRemitterRoad
        '
        Me.txtDRemitterRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterRoad.Location = New System.Drawing.Point(588, 106)
        Me.txtDRemitterRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterRoad.Name = "txtDRemitterRoad"
        Me.txtDRemitterRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtDRemitterRoad.TabIndex = 498
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label274.Location = New System.Drawing.Point(865, 82)
        Me.Label274.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(107, 20)
        Me.Label274.TabIndex = 515
        Me.Label274.Text = "Area/Locality"
        '
        'txtDRemitterArea
        '
        Me.txtDRemitterArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterArea.Location = New System.Drawing.Point(868, 106)
        Me.txtDRemitterArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterArea.Name = "txtDRemitterArea"
        Me.txtDRemitterArea.Size = New System.Drawing.Size(253, 26)
        Me.txtDRemitterArea.TabIndex = 499
        '
        'cboDRemitterState
        '
        Me.cboDRemitterState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitterState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitterState.FormattingEnabled = True
        Me.cboDRemitterState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboDRemitterState.Location = New System.Drawing.Point(283, 160)
        Me.cboDRemitterState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitterState.Name = "cboDRemitterState"
        Me.cboDRemitterState.Size = New System.Drawing.Size(292, 27)
        Me.cboDRemitterState.TabIndex = 501
        '
        'txtDRemitterEmail
        '
        Me.txtDRemitterEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterEmail.Location = New System.Drawing.Point(3, 217)
        Me.txtDRemitterEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterEmail.Name = "txtDRemitterEmail"
        Me.txtDRemitterEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitterEmail.TabIndex = 504
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.Location = New System.Drawing.Point(3, 192)
        Me.Label275.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(118, 20)
        Me.Label275.TabIndex = 514
        Me.Label275.Text = "Email Address"
        '
        'txtDRemitterTAN
        '
        Me.txtDRemitterTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterTAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterTAN.Location = New System.Drawing.Point(868, 54)
        Me.txtDRemitterTAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterTAN.Name = "txtDRemitterTAN"
        Me.txtDRemitterTAN.Size = New System.Drawing.Size(253, 26)
        Me.txtDRemitterTAN.TabIndex = 495
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.Location = New System.Drawing.Point(863, 26)
        Me.Label276.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(226, 20)
        Me.Label276.TabIndex = 513
        Me.Label276.Text = "TAN of Remitter (if available)"
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.Location = New System.Drawing.Point(280, 192)
        Me.Label277.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(86, 20)
        Me.Label277.TabIndex = 512
        Me.Label277.Text = "Phone No."
        '
        'txtDRemitterPhone
        '
        Me.txtDRemitterPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterPhone.Location = New System.Drawing.Point(283, 217)
        Me.txtDRemitterPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterPhone.Name = "txtDRemitterPhone"
        Me.txtDRemitterPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtDRemitterPhone.TabIndex = 505
        '
        'txtDRemitterPremises
        '
        Me.txtDRemitterPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterPremises.Location = New System.Drawing.Point(283, 106)
        Me.txtDRemitterPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterPremises.Name = "txtDRemitterPremises"
        Me.txtDRemitterPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtDRemitterPremises.TabIndex = 497
        '
        'Label280
        '
        Me.Label280.AutoSize = True
        Me.Label280.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label280.Location = New System.Drawing.Point(280, 82)
        Me.Label280.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label280.Name = "Label280"
        Me.Label280.Size = New System.Drawing.Size(278, 20)
        Me.Label280.TabIndex = 511
        Me.Label280.Text = "Name of Premises /Building/ Village"
        '
        'txtDRemitterPIN
        '
        Me.txtDRemitterPIN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterPIN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterPIN.Location = New System.Drawing.Point(868, 160)
        Me.txtDRemitterPIN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterPIN.Name = "txtDRemitterPIN"
        Me.txtDRemitterPIN.Size = New System.Drawing.Size(253, 26)
        Me.txtDRemitterPIN.TabIndex = 503
        '
        'txtDRemitterFlat
        '
        Me.txtDRemitterFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterFlat.Location = New System.Drawing.Point(1, 106)
        Me.txtDRemitterFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterFlat.Name = "txtDRemitterFlat"
        Me.txtDRemitterFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitterFlat.TabIndex = 496
        '
        'Label281
        '
        Me.Label281.AutoSize = True
        Me.Label281.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label281.Location = New System.Drawing.Point(-1, 82)
        Me.Label281.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label281.Name = "Label281"
        Me.Label281.Size = New System.Drawing.Size(156, 20)
        Me.Label281.TabIndex = 510
        Me.Label281.Text = "Flat/Door/Block No."
        '
        'txtDRemitterName
        '
        Me.txtDRemitterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterName.Location = New System.Drawing.Point(3, 54)
        Me.txtDRemitterName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterName.Name = "txtDRemitterName"
        Me.txtDRemitterName.Size = New System.Drawing.Size(577, 26)
        Me.txtDRemitterName.TabIndex = 493
        '
        'txtDRemitterPAN
        '
        Me.txtDRemitterPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitterPAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitterPAN.Location = New System.Drawing.Point(588, 54)
        Me.txtDRemitterPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitterPAN.Name = "txtDRemitterPAN"
        Me.txtDRemitterPAN.Size = New System.Drawing.Size(266, 26)
        Me.txtDRemitterPAN.TabIndex = 494
        '
        'cboDRemitterStatus
        '
        Me.cboDRemitterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitterStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitterStatus.FormattingEnabled = True
        Me.cboDRemitterStatus.Items.AddRange(New Object() {"Select", "COMPANY", "FIRM", "INDIVIDUAL", "OTHERS"})
        Me.cboDRemitterStatus.Location = New System.Drawing.Point(588, 215)
        Me.cboDRemitterStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitterStatus.Name = "cboDRemitterStatus"
        Me.cboDRemitterStatus.Size = New System.Drawing.Size(269, 27)
        Me.cboDRemitterStatus.TabIndex = 506
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label282.Location = New System.Drawing.Point(587, 26)
        Me.Label282.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(227, 20)
        Me.Label282.TabIndex = 509
        Me.Label282.Text = "PAN of Remitter (if available)"
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label283.Location = New System.Drawing.Point(-1, 26)
        Me.Label283.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(152, 20)
        Me.Label283.TabIndex = 508
        Me.Label283.Text = "Name of Remitter *"
        '
        'Label284
        '
        Me.Label284.AutoSize = True
        Me.Label284.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label284.Location = New System.Drawing.Point(585, 192)
        Me.Label284.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label284.Name = "Label284"
        Me.Label284.Size = New System.Drawing.Size(57, 20)
        Me.Label284.TabIndex = 507
        Me.Label284.Text = "Status"
        '
        'Label254
        '
        Me.Label254.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label254.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label254.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label254.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.Location = New System.Drawing.Point(3, 2)
        Me.Label254.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(1295, 19)
        Me.Label254.TabIndex = 79
        Me.Label254.Text = resources.GetString("Label254.Text")
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(781, 62)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 31)
        Me.Button1.TabIndex = 472
        Me.Button1.Text = "&Save "
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmForm15CANew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1312, 814)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmForm15CANew"
        Me.Text = "Form 15CA"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
