Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15CANew))
        Me.cboARecipientState.Location = New System.Drawing.Point(287, 406)
        Me.cboARecipientState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboARecipientState.Name = "cboARecipientState"
        Me.cboARecipientState.Size = New System.Drawing.Size(292, 27)
        Me.cboARecipientState.TabIndex = 503
        '
        'Label264
        '
        Me.Label264.AutoSize = True
        Me.Label264.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label264.Location = New System.Drawing.Point(589, 382)
        Me.Label264.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(67, 20)
        Me.Label264.TabIndex = 511
        Me.Label264.Text = "Country"
        '
        'txtARecipientPremises
        '
        Me.txtARecipientPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientPremises.Location = New System.Drawing.Point(287, 351)
        Me.txtARecipientPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientPremises.Name = "txtARecipientPremises"
        Me.txtARecipientPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtARecipientPremises.TabIndex = 499
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.Location = New System.Drawing.Point(283, 327)
        Me.Label265.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(278, 20)
        Me.Label265.TabIndex = 510
        Me.Label265.Text = "Name of Premises /Building/ Village"
        '
        'txtARecipientZipcode
        '
        Me.txtARecipientZipcode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientZipcode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientZipcode.Location = New System.Drawing.Point(872, 405)
        Me.txtARecipientZipcode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientZipcode.Name = "txtARecipientZipcode"
        Me.txtARecipientZipcode.Size = New System.Drawing.Size(253, 26)
        Me.txtARecipientZipcode.TabIndex = 505
        '
        'txtARecipientFlat
        '
        Me.txtARecipientFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARecipientFlat.Location = New System.Drawing.Point(7, 351)
        Me.txtARecipientFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientFlat.Name = "txtARecipientFlat"
        Me.txtARecipientFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtARecipientFlat.TabIndex = 498
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label266.Location = New System.Drawing.Point(3, 327)
        Me.Label266.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(156, 20)
        Me.Label266.TabIndex = 509
        Me.Label266.Text = "Flat/Door/Block No."
        '
        'txtARecipientPAN
        '
        Me.txtARecipientPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipientPAN.Location = New System.Drawing.Point(592, 297)
        Me.txtARecipientPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipientPAN.Name = "txtARecipientPAN"
        Me.txtARecipientPAN.Size = New System.Drawing.Size(259, 22)
        Me.txtARecipientPAN.TabIndex = 495
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label267.Location = New System.Drawing.Point(588, 273)
        Me.Label267.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(330, 20)
        Me.Label267.TabIndex = 497
        Me.Label267.Text = "PAN of recipient of remittance (if available)"
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label268.Location = New System.Drawing.Point(5, 273)
        Me.Label268.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(244, 20)
        Me.Label268.TabIndex = 496
        Me.Label268.Text = "Name of recipient of remittance"
        '
        'txtARecipentName
        '
        Me.txtARecipentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARecipentName.Location = New System.Drawing.Point(7, 297)
        Me.txtARecipentName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARecipentName.Name = "txtARecipentName"
        Me.txtARecipentName.Size = New System.Drawing.Size(577, 22)
        Me.txtARecipentName.TabIndex = 494
        '
        'Label269
        '
        Me.Label269.BackColor = System.Drawing.Color.FromArgb(255, 192, 255)
        Me.Label269.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label269.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label269.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label269.Location = New System.Drawing.Point(0, 251)
        Me.Label269.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(1298, 19)
        Me.Label269.TabIndex = 493
        Me.Label269.Text = resources.GetString("Label269.Text")
        '
        'cboAResStatus
        '
        Me.cboAResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAResStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAResStatus.FormattingEnabled = True
        Me.cboAResStatus.Items.AddRange(New Object() {"Select", "Domestic company", "Foreign company", "Resident", "Non-resident"})
        Me.cboAResStatus.Location = New System.Drawing.Point(872, 219)
        Me.cboAResStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAResStatus.Name = "cboAResStatus"
        Me.cboAResStatus.Size = New System.Drawing.Size(252, 27)
        Me.cboAResStatus.TabIndex = 492
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(869, 194)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 20)
        Me.Label13.TabIndex = 491
        Me.Label13.Text = "Residential Status"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(869, 139)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 20)
        Me.Label12.TabIndex = 490
        Me.Label12.Text = "Pin code"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(591, 139)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 20)
        Me.Label10.TabIndex = 489
        Me.Label10.Text = "Country"
        '
        'cmdFillA1
        '
        Me.cmdFillA1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFillA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFillA1.Location = New System.Drawing.Point(287, 26)
        Me.cmdFillA1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdFillA1.Name = "cmdFillA1"
        Me.cmdFillA1.Size = New System.Drawing.Size(265, 30)
        Me.cmdFillA1.TabIndex = 488
        Me.cmdFillA1.Text = "Fill From Assessee Index"
        Me.cmdFillA1.UseVisualStyleBackColor = True
        '
        'cboACountry
        '
        Me.cboACountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboACountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboACountry.FormattingEnabled = True
        Me.cboACountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboACountry.Location = New System.Drawing.Point(592, 162)
        Me.cboACountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboACountry.Name = "cboACountry"
        Me.cboACountry.Size = New System.Drawing.Size(269, 27)
        Me.cboACountry.TabIndex = 471
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(285, 139)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 20)
        Me.Label16.TabIndex = 487
        Me.Label16.Text = "State"
        '
        'txtACity
        '
        Me.txtACity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtACity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtACity.Location = New System.Drawing.Point(7, 162)
        Me.txtACity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtACity.Name = "txtACity"
        Me.txtACity.Size = New System.Drawing.Size(274, 26)
        Me.txtACity.TabIndex = 469
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 139)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(143, 20)
        Me.Label17.TabIndex = 486
        Me.Label17.Text = "Town/City/District"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(588, 85)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(192, 20)
        Me.Label29.TabIndex = 485
        Me.Label29.Text = " Road/Street/Post Office"
        '
        'txtARoad
        '
        Me.txtARoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARoad.Location = New System.Drawing.Point(592, 108)
        Me.txtARoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARoad.Name = "txtARoad"
        Me.txtARoad.Size = New System.Drawing.Size(266, 26)
        Me.txtARoad.TabIndex = 467
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(869, 85)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(107, 20)
        Me.Label30.TabIndex = 484
        Me.Label30.Text = "Area/Locality"
        '
        'txtAArea
        '
        Me.txtAArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAArea.Location = New System.Drawing.Point(872, 108)
        Me.txtAArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAArea.Name = "txtAArea"
        Me.txtAArea.Size = New System.Drawing.Size(253, 26)
        Me.txtAArea.TabIndex = 468
        '
        'cboAState
        '
        Me.cboAState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAState.FormattingEnabled = True
        Me.cboAState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboAState.Location = New System.Drawing.Point(287, 162)
        Me.cboAState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboAState.Name = "cboAState"
        Me.cboAState.Size = New System.Drawing.Size(292, 27)
        Me.cboAState.TabIndex = 470
        '
        'txtAEmail
        '
        Me.txtAEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAEmail.Location = New System.Drawing.Point(7, 219)
        Me.txtAEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAEmail.Name = "txtAEmail"
        Me.txtAEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtAEmail.TabIndex = 473
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(7, 194)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(118, 20)
        Me.Label28.TabIndex = 483
        Me.Label28.Text = "Email Address"
        '
        'txtATan
        '
        Me.txtATan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtATan.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtATan.Location = New System.Drawing.Point(872, 57)
        Me.txtATan.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtATan.Name = "txtATan"
        Me.txtATan.Size = New System.Drawing.Size(253, 26)
        Me.txtATan.TabIndex = 464
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(867, 28)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(226, 20)
        Me.Label23.TabIndex = 482
        Me.Label23.Text = "TAN of Remitter (if available)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(284, 194)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 20)
        Me.Label18.TabIndex = 481
        Me.Label18.Text = "Phone No."
        '
        'txtAPhone
        '
        Me.txtAPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPhone.Location = New System.Drawing.Point(287, 219)
        Me.txtAPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAPhone.Name = "txtAPhone"
        Me.txtAPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtAPhone.TabIndex = 474
        '
        'txtAName
        '
        Me.txtAName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAName.Location = New System.Drawing.Point(287, 108)
        Me.txtAName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAName.Name = "txtAName"
        Me.txtAName.Size = New System.Drawing.Size(293, 26)
        Me.txtAName.TabIndex = 466
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(284, 85)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(278, 20)
        Me.Label22.TabIndex = 480
        Me.Label22.Text = "Name of Premises /Building/ Village"
        '
        'txtAPin
        '
        Me.txtAPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPin.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPin.Location = New System.Drawing.Point(872, 162)
        Me.txtAPin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAPin.Name = "txtAPin"
        Me.txtAPin.Size = New System.Drawing.Size(253, 26)
        Me.txtAPin.TabIndex = 472
        '
        'txtAFlat
        '
        Me.txtAFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAFlat.Location = New System.Drawing.Point(5, 108)
        Me.txtAFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAFlat.Name = "txtAFlat"
        Me.txtAFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtAFlat.TabIndex = 465
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 85)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(156, 20)
        Me.Label15.TabIndex = 479
        Me.Label15.Text = "Flat/Door/Block No."
        '
        'txtARemitterName
        '
        Me.txtARemitterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtARemitterName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARemitterName.Location = New System.Drawing.Point(7, 57)
        Me.txtARemitterName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtARemitterName.Name = "txtARemitterName"
        Me.txtARemitterName.Size = New System.Drawing.Size(577, 26)
        Me.txtARemitterName.TabIndex = 462
        '
        'txtAPan
        '
        Me.txtAPan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAPan.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAPan.Location = New System.Drawing.Point(592, 57)
        Me.txtAPan.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAPan.Name = "txtAPan"
        Me.txtAPan.Size = New System.Drawing.Size(266, 26)
        Me.txtAPan.TabIndex = 463
        '
        'cboARemitterStatus
        '
        Me.cboARemitterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboARemitterStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboARemitterStatus.FormattingEnabled = True
        Me.cboARemitterStatus.Items.AddRange(New Object() {"Select", "COMPANY", "FIRM", "INDIVIDUAL", "OTHERS"})
        Me.cboARemitterStatus.Location = New System.Drawing.Point(592, 218)
        Me.cboARemitterStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboARemitterStatus.Name = "cboARemitterStatus"
        Me.cboARemitterStatus.Size = New System.Drawing.Size(269, 27)
        Me.cboARemitterStatus.TabIndex = 475
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(591, 28)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(227, 20)
        Me.Label7.TabIndex = 478
        Me.Label7.Text = "PAN of Remitter (if available)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 28)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 20)
        Me.Label8.TabIndex = 477
        Me.Label8.Text = "Name of Remitter *"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(589, 194)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 20)
        Me.Label9.TabIndex = 476
        Me.Label9.Text = "Status"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(255, 192, 255)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(1295, 19)
        Me.Label5.TabIndex = 78
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.btnFillB2)
        Me.TabPage2.Controls.Add(Me.txtBVerPlace)
        Me.TabPage2.Controls.Add(Me.Label122)
        Me.TabPage2.Controls.Add(Me.Label121)
        Me.TabPage2.Controls.Add(Me.Label120)
        Me.TabPage2.Controls.Add(Me.Label119)
        Me.TabPage2.Controls.Add(Me.cboBMyOur)
        Me.TabPage2.Controls.Add(Me.Label118)
        Me.TabPage2.Controls.Add(Me.Label117)
        Me.TabPage2.Controls.Add(Me.cboBIWe3)
        Me.TabPage2.Controls.Add(Me.Label116)
        Me.TabPage2.Controls.Add(Me.cboBIWe2)
        Me.TabPage2.Controls.Add(Me.Label115)
        Me.TabPage2.Controls.Add(Me.Label114)
        Me.TabPage2.Controls.Add(Me.txtBVerCapacity)
        Me.TabPage2.Controls.Add(Me.Label113)
        Me.TabPage2.Controls.Add(Me.Label112)
        Me.TabPage2.Controls.Add(Me.txtBVerSonDaughter)
        Me.TabPage2.Controls.Add(Me.Label111)
        Me.TabPage2.Controls.Add(Me.txtBVerName)
        Me.TabPage2.Controls.Add(Me.Label110)
        Me.TabPage2.Controls.Add(Me.cboBVerIWe1)
        Me.TabPage2.Controls.Add(Me.mskBVerDate)
        Me.TabPage2.Controls.Add(Me.mskBDateOfDeduction)
        Me.TabPage2.Controls.Add(Me.txtBRateOfTDS)
        Me.TabPage2.Controls.Add(Me.txtBAmountofTDS)
        Me.TabPage2.Controls.Add(Me.Label107)
        Me.TabPage2.Controls.Add(Me.Label108)
        Me.TabPage2.Controls.Add(Me.Label109)
        Me.TabPage2.Controls.Add(Me.cboRBICode)
        Me.TabPage2.Controls.Add(Me.Label101)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.Label103)
        Me.TabPage2.Controls.Add(Me.txtBOtherNatureOfRemittance)
        Me.TabPage2.Controls.Add(Me.cboBNatureOfRemittanceCode)
        Me.TabPage2.Controls.Add(Me.Label104)
        Me.TabPage2.Controls.Add(Me.cboBNatureOfRemittance)
        Me.TabPage2.Controls.Add(Me.Label105)
        Me.TabPage2.Controls.Add(Me.txtBBSRCode)
        Me.TabPage2.Controls.Add(Me.Label99)
        Me.TabPage2.Controls.Add(Me.mskBRemittanceDate)
        Me.TabPage2.Controls.Add(Me.Label100)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceBranchOfBank)
        Me.TabPage2.Controls.Add(Me.Label98)
        Me.TabPage2.Controls.Add(Me.Label96)
        Me.TabPage2.Controls.Add(Me.cboBRemittanceNameOfBank)
        Me.TabPage2.Controls.Add(Me.Label97)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceOtherBank)
        Me.TabPage2.Controls.Add(Me.Label93)
        Me.TabPage2.Controls.Add(Me.Label94)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceAmountPayableForeign)
        Me.TabPage2.Controls.Add(Me.Label95)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceAmountPayableINR)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.cboBRemittanceCurrency)
        Me.TabPage2.Controls.Add(Me.Label90)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceOtherCountry)
        Me.TabPage2.Controls.Add(Me.Label91)
        Me.TabPage2.Controls.Add(Me.cboBRemittanceCountry)
        Me.TabPage2.Controls.Add(Me.Label92)
        Me.TabPage2.Controls.Add(Me.txtBRemittanceOtherCurrency)
        Me.TabPage2.Controls.Add(Me.Label88)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.Label85)
        Me.TabPage2.Controls.Add(Me.txtBAOOrderCertNo)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.Label83)
        Me.TabPage2.Controls.Add(Me.mskBAOOrderDateOfCertificate)
        Me.TabPage2.Controls.Add(Me.txtBAOOrderAODesignation)
        Me.TabPage2.Controls.Add(Me.Label82)
        Me.TabPage2.Controls.Add(Me.txtBAOOrderAOName)
        Me.TabPage2.Controls.Add(Me.Label81)
        Me.TabPage2.Controls.Add(Me.cboBAOOrderSection)
        Me.TabPage2.Controls.Add(Me.Label80)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.txtBRecipientEmail)
        Me.TabPage2.Controls.Add(Me.Label67)
        Me.TabPage2.Controls.Add(Me.Label68)
        Me.TabPage2.Controls.Add(Me.txtBRecipientPhone)
        Me.TabPage2.Controls.Add(Me.cboBRecipientCountry)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.txtBRecipientCity)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.txtBRecipientRoad)
        Me.TabPage2.Controls.Add(Me.txtBRecipientArea)
        Me.TabPage2.Controls.Add(Me.cboBRecipientState)
        Me.TabPage2.Controls.Add(Me.Label75)
        Me.TabPage2.Controls.Add(Me.txtBRecipientPremises)
        Me.TabPage2.Controls.Add(Me.Label76)
        Me.TabPage2.Controls.Add(Me.txtBRecipientZipCode)
        Me.TabPage2.Controls.Add(Me.txtBRecipientFlat)
        Me.TabPage2.Controls.Add(Me.Label77)
        Me.TabPage2.Controls.Add(Me.txtBRecipientPAN)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.Label79)
        Me.TabPage2.Controls.Add(Me.txtBRecipientName)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.cboBRemitterResStatus)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.Label50)
        Me.TabPage2.Controls.Add(Me.Label51)
        Me.TabPage2.Controls.Add(Me.btnFillB1)
        Me.TabPage2.Controls.Add(Me.cboBRemitterCountry)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.txtBRemitterCity)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label54)
        Me.TabPage2.Controls.Add(Me.txtBRoad)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.txtBRemitterArea)
        Me.TabPage2.Controls.Add(Me.cboBRemitterState)
        Me.TabPage2.Controls.Add(Me.txtBRemitterEmail)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.txtBTANOfRemitter)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.txtBRemitterPhone)
        Me.TabPage2.Controls.Add(Me.txtBRemitterPremises)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.txtBRemitterPIN)
        Me.TabPage2.Controls.Add(Me.txtBRemitterFlat)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.txtBNameOfRemitter)
        Me.TabPage2.Controls.Add(Me.txtBPANOfRemitter)
        Me.TabPage2.Controls.Add(Me.cboBRemitterStatus)
        Me.TabPage2.Controls.Add(Me.Label61)
        Me.TabPage2.Controls.Add(Me.Label62)
        Me.TabPage2.Controls.Add(Me.Label63)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage2.Size = New System.Drawing.Size(1304, 627)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Part-B"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnFillB2
        '
        Me.btnFillB2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillB2.Location = New System.Drawing.Point(287, 283)
        Me.btnFillB2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillB2.Name = "btnFillB2"
        Me.btnFillB2.Size = New System.Drawing.Size(265, 30)
        Me.btnFillB2.TabIndex = 784
        Me.btnFillB2.Text = "Fill From Assessee Index"
        Me.btnFillB2.UseVisualStyleBackColor = True
        '
        'txtBVerPlace
        '
        Me.txtBVerPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVerPlace.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBVerPlace.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBVerPlace.Location = New System.Drawing.Point(108, 1275)
        Me.txtBVerPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBVerPlace.Name = "txtBVerPlace"
        Me.txtBVerPlace.Size = New System.Drawing.Size(362, 25)
        Me.txtBVerPlace.TabIndex = 783
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(16, 1276)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(51, 20)
        Me.Label122.TabIndex = 782
        Me.Label122.Text = "Place"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.Location = New System.Drawing.Point(847, 1279)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(45, 20)
        Me.Label121.TabIndex = 781
        Me.Label121.Text = "Date"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.Location = New System.Drawing.Point(13, 1249)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(134, 20)
        Me.Label120.TabIndex = 780
        Me.Label120.Text = "of tax at source. "
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(635, 1221)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(538, 20)
        Me.Label119.TabIndex = 779
        Me.Label119.Text = "liability under the Income-tax Act as a person responsible for deduction"
        '
        'cboBMyOur
        '
        Me.cboBMyOur.FormattingEnabled = True
        Me.cboBMyOur.Items.AddRange(New Object() {"my", "our"})
        Me.cboBMyOur.Location = New System.Drawing.Point(571, 1220)
        Me.cboBMyOur.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBMyOur.Name = "cboBMyOur"
        Me.cboBMyOur.Size = New System.Drawing.Size(55, 24)
        Me.cboBMyOur.TabIndex = 778
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(8, 1221)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(539, 20)
        Me.Label118.TabIndex = 777
        Me.Label118.Text = " of the above remittance as well as documents required for determining"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(69, 1193)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(1159, 20)
        Me.Label117.TabIndex = 776
        Me.Label117.Text = "* further undertake to submit the requisite documents for enabling the income-tax authorities to determine the nature and amount of income of the recipient"
        '
        'cboBIWe3
        '
        Me.cboBIWe3.FormattingEnabled = True
        Me.cboBIWe3.Items.AddRange(New Object() {"I", "We"})
        Me.cboBIWe3.Location = New System.Drawing.Point(9, 1191)
        Me.cboBIWe3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBIWe3.Name = "cboBIWe3"
        Me.cboBIWe3.Size = New System.Drawing.Size(55, 24)
        Me.cboBIWe3.TabIndex = 775
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.Location = New System.Drawing.Point(69, 1168)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(1152, 20)
        Me.Label116.TabIndex = 774
        Me.Label116.Text = "* certify that a certificate/order under section 195(2)/195(3)/197 of the Income-tax Act, 1961 has been obtained, particulars of which are given in this Form"
        '
        'cboBIWe2
        '
        Me.cboBIWe2.FormattingEnabled = True
        Me.cboBIWe2.Items.AddRange(New Object() {"I", "We"})
        Me.cboBIWe2.Location = New System.Drawing.Point(9, 1164)
        Me.cboBIWe2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBIWe2.Name = "cboBIWe2"
        Me.cboBIWe2.Size = New System.Drawing.Size(55, 24)
        Me.cboBIWe2.TabIndex = 773
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.Location = New System.Drawing.Point(5, 1137)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(529, 20)
        Me.Label115.TabIndex = 772
        Me.Label115.Text = "knowledge and belief and no relevant information has been concealed."
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(473, 1109)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(644, 20)
        Me.Label114.TabIndex = 771
        Me.Label114.Text = "(designation)  solemnly declare that the information given above is true to the best of "
        '
        'txtBVerCapacity
        '
        Me.txtBVerCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVerCapacity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBVerCapacity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBVerCapacity.Location = New System.Drawing.Point(108, 1108)
        Me.txtBVerCapacity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBVerCapacity.Name = "txtBVerCapacity"
        Me.txtBVerCapacity.Size = New System.Drawing.Size(362, 25)
        Me.txtBVerCapacity.TabIndex = 770
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.Location = New System.Drawing.Point(5, 1109)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(90, 20)
        Me.Label113.TabIndex = 769
        Me.Label113.Text = "capacity of"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.Location = New System.Drawing.Point(1072, 1081)
        Me.Label112.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(50, 20)
        Me.Label112.TabIndex = 768
        Me.Label112.Text = "in the"
        '
        'txtBVerSonDaughter
        '
        Me.txtBVerSonDaughter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVerSonDaughter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBVerSonDaughter.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBVerSonDaughter.Location = New System.Drawing.Point(815, 1078)
        Me.txtBVerSonDaughter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBVerSonDaughter.Name = "txtBVerSonDaughter"
        Me.txtBVerSonDaughter.Size = New System.Drawing.Size(251, 25)
        Me.txtBVerSonDaughter.TabIndex = 767
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(473, 1081)
        Me.Label111.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(333, 20)
        Me.Label111.TabIndex = 766
        Me.Label111.Text = "(full name in block letters), son/daughter of "
        '
        'txtBVerName
        '
        Me.txtBVerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBVerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBVerName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBVerName.Location = New System.Drawing.Point(108, 1079)
        Me.txtBVerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBVerName.Name = "txtBVerName"
        Me.txtBVerName.Size = New System.Drawing.Size(362, 25)
        Me.txtBVerName.TabIndex = 765
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.Location = New System.Drawing.Point(73, 1079)
        Me.Label110.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(29, 20)
        Me.Label110.TabIndex = 764
        Me.Label110.Text = " *, "
        '
        'cboBVerIWe1
        '
        Me.cboBVerIWe1.FormattingEnabled = True
        Me.cboBVerIWe1.Items.AddRange(New Object() {"I", "We"})
        Me.cboBVerIWe1.Location = New System.Drawing.Point(9, 1078)
        Me.cboBVerIWe1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBVerIWe1.Name = "cboBVerIWe1"
        Me.cboBVerIWe1.Size = New System.Drawing.Size(55, 24)
        Me.cboBVerIWe1.TabIndex = 763
        '
        'mskBVerDate
        '
        Me.mskBVerDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskBVerDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskBVerDate.Location = New System.Drawing.Point(896, 1276)
        Me.mskBVerDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskBVerDate.Mask = "##/##/####"
        Me.mskBVerDate.Name = "mskBVerDate"
        Me.mskBVerDate.Size = New System.Drawing.Size(170, 25)
        Me.mskBVerDate.TabIndex = 762
        '
        'mskBDateOfDeduction
        '
        Me.mskBDateOfDeduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskBDateOfDeduction.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskBDateOfDeduction.Location = New System.Drawing.Point(896, 1025)
        Me.mskBDateOfDeduction.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskBDateOfDeduction.Mask = "##/##/####"
        Me.mskBDateOfDeduction.Name = "mskBDateOfDeduction"
        Me.mskBDateOfDeduction.Size = New System.Drawing.Size(170, 25)
        Me.mskBDateOfDeduction.TabIndex = 761
        '
        'txtBRateOfTDS
        '
        Me.txtBRateOfTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRateOfTDS.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRateOfTDS.Location = New System.Drawing.Point(896, 998)
        Me.txtBRateOfTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRateOfTDS.Name = "txtBRateOfTDS"
        Me.txtBRateOfTDS.Size = New System.Drawing.Size(170, 25)
        Me.txtBRateOfTDS.TabIndex = 760
        Me.txtBRateOfTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBAmountofTDS
        '
        Me.txtBAmountofTDS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBAmountofTDS.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBAmountofTDS.Location = New System.Drawing.Point(896, 970)
        Me.txtBAmountofTDS.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBAmountofTDS.Name = "txtBAmountofTDS"
        Me.txtBAmountofTDS.Size = New System.Drawing.Size(170, 26)
        Me.txtBAmountofTDS.TabIndex = 759
        Me.txtBAmountofTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.Location = New System.Drawing.Point(3, 1028)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(141, 20)
        Me.Label107.TabIndex = 758
        Me.Label107.Text = "Date of deduction"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(3, 1001)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(134, 20)
        Me.Label108.TabIndex = 757
        Me.Label108.Text = "Rate of TDS (%)"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(3, 974)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(124, 20)
        Me.Label109.TabIndex = 756
        Me.Label109.Text = "Amount of TDS"
        '
        'cboRBICode
        '
        Me.cboRBICode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRBICode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboRBICode.FormattingEnabled = True
        Me.cboRBICode.Location = New System.Drawing.Point(108, 940)
        Me.cboRBICode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboRBICode.Name = "cboRBICode"
        Me.cboRBICode.Size = New System.Drawing.Size(1147, 25)
        Me.cboRBICode.TabIndex = 750
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.Location = New System.Drawing.Point(3, 944)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(92, 20)
        Me.Label101.TabIndex = 755
        Me.Label101.Text = "RBI Code *"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(723, 912)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(87, 20)
        Me.Label102.TabIndex = 754
        Me.Label102.Text = "Category *"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.Location = New System.Drawing.Point(3, 912)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(399, 20)
        Me.Label103.TabIndex = 753
        Me.Label103.Text = "Please furnish the relevant purpose code as per RBI"
        '
        'txtBOtherNatureOfRemittance
        '
        Me.txtBOtherNatureOfRemittance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBOtherNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBOtherNatureOfRemittance.Location = New System.Drawing.Point(896, 879)
        Me.txtBOtherNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBOtherNatureOfRemittance.Name = "txtBOtherNatureOfRemittance"
        Me.txtBOtherNatureOfRemittance.ReadOnly = True
        Me.txtBOtherNatureOfRemittance.Size = New System.Drawing.Size(359, 25)
        Me.txtBOtherNatureOfRemittance.TabIndex = 748
        '
        'cboBNatureOfRemittanceCode
        '
        Me.cboBNatureOfRemittanceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBNatureOfRemittanceCode.DropDownWidth = 500
        Me.cboBNatureOfRemittanceCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboBNatureOfRemittanceCode.FormattingEnabled = True
        Me.cboBNatureOfRemittanceCode.Items.AddRange(New Object() {"Capital Account|RB-0.1", "Foreign Direct Investments|RB-0.2", "Foreign Portfolio Investment|RB-0.3", "External Commercial Borrowings|RB-0.4", "Short term Loans|RB-0.5", "Banking Capital|RB-0.6", "Financial Derivatives and Others|RB-0.7", "External Assistance|RB-0.8", "Imports|RB-1.1", "Transport|RB-2.1", "Travel|RB-3.1", "Construction Services|RB-5.1", "Insurance and Pension Services|RB-6.1", "Financial Services|RB-7.1", "Telecommunication, Computer – Information  Services|RB-8.1", "Charges for the use of intellectual property n.i.e|RB-9.1", "Other Business Services|RB-10.1", "Personal, Cultural – Recreational services|RB-11.1", "Govt. not included elsewhere (G.n.i.e.)|RB-12.1", "Secondary Income|RB-13.1", "Primary Income|RB-14.1", "Others|RB-15.1", "Maintenance and repair services n.i.e|RB-16.1", "Manufacturing services (goods for processing)|RB-17.1"})
        Me.cboBNatureOfRemittanceCode.Location = New System.Drawing.Point(896, 908)
    End Sub
End Class
