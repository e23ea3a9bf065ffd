Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Me.txtCRemitteeCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeCity.Location = New System.Drawing.Point(12, 478)
        Me.txtCRemitteeCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeCity.Name = "txtCRemitteeCity"
        Me.txtCRemitteeCity.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitteeCity.TabIndex = 563
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.Location = New System.Drawing.Point(8, 453)
        Me.Label152.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(143, 20)
        Me.Label152.TabIndex = 574
        Me.Label152.Text = "Town/City/District"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.Location = New System.Drawing.Point(591, 399)
        Me.Label153.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(192, 20)
        Me.Label153.TabIndex = 573
        Me.Label153.Text = " Road/Street/Post Office"
        '
        'txtCRemitteeRoad
        '
        Me.txtCRemitteeRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeRoad.Location = New System.Drawing.Point(597, 422)
        Me.txtCRemitteeRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeRoad.Name = "txtCRemitteeRoad"
        Me.txtCRemitteeRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtCRemitteeRoad.TabIndex = 561
        '
        'txtCRemitteeArea
        '
        Me.txtCRemitteeArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeArea.Location = New System.Drawing.Point(877, 422)
        Me.txtCRemitteeArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeArea.Name = "txtCRemitteeArea"
        Me.txtCRemitteeArea.Size = New System.Drawing.Size(253, 26)
        Me.txtCRemitteeArea.TabIndex = 562
        '
        'cboCRemitteeState
        '
        Me.cboCRemitteeState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitteeState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitteeState.FormattingEnabled = True
        Me.cboCRemitteeState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboCRemitteeState.Location = New System.Drawing.Point(292, 478)
        Me.cboCRemitteeState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitteeState.Name = "cboCRemitteeState"
        Me.cboCRemitteeState.Size = New System.Drawing.Size(292, 27)
        Me.cboCRemitteeState.TabIndex = 564
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.Location = New System.Drawing.Point(595, 453)
        Me.Label154.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(67, 20)
        Me.Label154.TabIndex = 572
        Me.Label154.Text = "Country"
        '
        'txtCRemitteePremises
        '
        Me.txtCRemitteePremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteePremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteePremises.Location = New System.Drawing.Point(292, 422)
        Me.txtCRemitteePremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteePremises.Name = "txtCRemitteePremises"
        Me.txtCRemitteePremises.Size = New System.Drawing.Size(293, 26)
        Me.txtCRemitteePremises.TabIndex = 560
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.Location = New System.Drawing.Point(288, 399)
        Me.Label155.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(278, 20)
        Me.Label155.TabIndex = 571
        Me.Label155.Text = "Name of Premises /Building/ Village"
        '
        'txtCRemitteeZipCode
        '
        Me.txtCRemitteeZipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeZipCode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeZipCode.Location = New System.Drawing.Point(877, 476)
        Me.txtCRemitteeZipCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeZipCode.Name = "txtCRemitteeZipCode"
        Me.txtCRemitteeZipCode.Size = New System.Drawing.Size(253, 26)
        Me.txtCRemitteeZipCode.TabIndex = 566
        '
        'txtCRemitteeFlat
        '
        Me.txtCRemitteeFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeFlat.Location = New System.Drawing.Point(12, 422)
        Me.txtCRemitteeFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeFlat.Name = "txtCRemitteeFlat"
        Me.txtCRemitteeFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitteeFlat.TabIndex = 559
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.Location = New System.Drawing.Point(8, 399)
        Me.Label156.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(156, 20)
        Me.Label156.TabIndex = 570
        Me.Label156.Text = "Flat/Door/Block No."
        '
        'txtCRemitteePAN
        '
        Me.txtCRemitteePAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteePAN.Location = New System.Drawing.Point(597, 372)
        Me.txtCRemitteePAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteePAN.Name = "txtCRemitteePAN"
        Me.txtCRemitteePAN.Size = New System.Drawing.Size(259, 22)
        Me.txtCRemitteePAN.TabIndex = 556
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.Location = New System.Drawing.Point(593, 345)
        Me.Label157.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(234, 20)
        Me.Label157.TabIndex = 558
        Me.Label157.Text = "PAN of recipient of remittance"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(11, 345)
        Me.Label158.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(244, 20)
        Me.Label158.TabIndex = 557
        Me.Label158.Text = "Name of recipient of remittance"
        '
        'txtCRemitteeName
        '
        Me.txtCRemitteeName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeName.Location = New System.Drawing.Point(12, 372)
        Me.txtCRemitteeName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeName.Name = "txtCRemitteeName"
        Me.txtCRemitteeName.Size = New System.Drawing.Size(577, 22)
        Me.txtCRemitteeName.TabIndex = 555
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label145.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.Location = New System.Drawing.Point(1, 322)
        Me.Label145.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(1299, 19)
        Me.Label145.TabIndex = 554
        Me.Label145.Text = "REMITTEE"
        '
        'cboCRemitterResStatus
        '
        Me.cboCRemitterResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitterResStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitterResStatus.FormattingEnabled = True
        Me.cboCRemitterResStatus.Items.AddRange(New Object() {"Select", "Domestic company", "Foreign company", "Resident", "Non-resident"})
        Me.cboCRemitterResStatus.Location = New System.Drawing.Point(875, 290)
        Me.cboCRemitterResStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitterResStatus.Name = "cboCRemitterResStatus"
        Me.cboCRemitterResStatus.Size = New System.Drawing.Size(252, 27)
        Me.cboCRemitterResStatus.TabIndex = 553
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.Location = New System.Drawing.Point(872, 266)
        Me.Label133.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(145, 20)
        Me.Label133.TabIndex = 552
        Me.Label133.Text = "Residential Status"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.Location = New System.Drawing.Point(872, 210)
        Me.Label134.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(74, 20)
        Me.Label134.TabIndex = 551
        Me.Label134.Text = "Pin code"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label135.Location = New System.Drawing.Point(593, 210)
        Me.Label135.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(67, 20)
        Me.Label135.TabIndex = 550
        Me.Label135.Text = "Country"
        '
        'cboCRemitterCountry
        '
        Me.cboCRemitterCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitterCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitterCountry.FormattingEnabled = True
        Me.cboCRemitterCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboCRemitterCountry.Location = New System.Drawing.Point(595, 234)
        Me.cboCRemitterCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitterCountry.Name = "cboCRemitterCountry"
        Me.cboCRemitterCountry.Size = New System.Drawing.Size(269, 27)
        Me.cboCRemitterCountry.TabIndex = 536
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.Location = New System.Drawing.Point(288, 210)
        Me.Label136.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(48, 20)
        Me.Label136.TabIndex = 549
        Me.Label136.Text = "State"
        '
        'txtCRemitterCity
        '
        Me.txtCRemitterCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterCity.Location = New System.Drawing.Point(9, 234)
        Me.txtCRemitterCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterCity.Name = "txtCRemitterCity"
        Me.txtCRemitterCity.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitterCity.TabIndex = 534
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.Location = New System.Drawing.Point(5, 210)
        Me.Label137.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(143, 20)
        Me.Label137.TabIndex = 548
        Me.Label137.Text = "Town/City/District"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.Location = New System.Drawing.Point(591, 156)
        Me.Label138.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(192, 20)
        Me.Label138.TabIndex = 547
        Me.Label138.Text = " Road/Street/Post Office"
        '
        'txtCRemitterRoad
        '
        Me.txtCRemitterRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterRoad.Location = New System.Drawing.Point(595, 180)
        Me.txtCRemitterRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterRoad.Name = "txtCRemitterRoad"
        Me.txtCRemitterRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtCRemitterRoad.TabIndex = 532
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.Location = New System.Drawing.Point(872, 156)
        Me.Label139.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(107, 20)
        Me.Label139.TabIndex = 546
        Me.Label139.Text = "Area/Locality"
        '
        'txtCRemitterArea
        '
        Me.txtCRemitterArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterArea.Location = New System.Drawing.Point(875, 180)
        Me.txtCRemitterArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterArea.Name = "txtCRemitterArea"
        Me.txtCRemitterArea.Size = New System.Drawing.Size(253, 26)
        Me.txtCRemitterArea.TabIndex = 533
        '
        'cboCRemitterState
        '
        Me.cboCRemitterState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitterState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitterState.FormattingEnabled = True
        Me.cboCRemitterState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboCRemitterState.Location = New System.Drawing.Point(289, 234)
        Me.cboCRemitterState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitterState.Name = "cboCRemitterState"
        Me.cboCRemitterState.Size = New System.Drawing.Size(292, 27)
        Me.cboCRemitterState.TabIndex = 535
        '
        'txtCRemitterEmail
        '
        Me.txtCRemitterEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterEmail.Location = New System.Drawing.Point(9, 290)
        Me.txtCRemitterEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterEmail.Name = "txtCRemitterEmail"
        Me.txtCRemitterEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitterEmail.TabIndex = 538
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.Location = New System.Drawing.Point(9, 266)
        Me.Label140.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(118, 20)
        Me.Label140.TabIndex = 545
        Me.Label140.Text = "Email Address"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label141.Location = New System.Drawing.Point(287, 266)
        Me.Label141.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(86, 20)
        Me.Label141.TabIndex = 544
        Me.Label141.Text = "Phone No."
        '
        'txtCRemitterPhone
        '
        Me.txtCRemitterPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterPhone.Location = New System.Drawing.Point(289, 290)
        Me.txtCRemitterPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterPhone.Name = "txtCRemitterPhone"
        Me.txtCRemitterPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtCRemitterPhone.TabIndex = 539
        '
        'txtCRemitterPremises
        '
        Me.txtCRemitterPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterPremises.Location = New System.Drawing.Point(289, 180)
        Me.txtCRemitterPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterPremises.Name = "txtCRemitterPremises"
        Me.txtCRemitterPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtCRemitterPremises.TabIndex = 531
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.Location = New System.Drawing.Point(287, 156)
        Me.Label142.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(278, 20)
        Me.Label142.TabIndex = 543
        Me.Label142.Text = "Name of Premises /Building/ Village"
        '
        'txtCRemitterPincode
        '
        Me.txtCRemitterPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterPincode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterPincode.Location = New System.Drawing.Point(875, 234)
        Me.txtCRemitterPincode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterPincode.Name = "txtCRemitterPincode"
        Me.txtCRemitterPincode.Size = New System.Drawing.Size(253, 26)
        Me.txtCRemitterPincode.TabIndex = 537
        '
        'txtCRemitterFlat
        '
        Me.txtCRemitterFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterFlat.Location = New System.Drawing.Point(8, 180)
        Me.txtCRemitterFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterFlat.Name = "txtCRemitterFlat"
        Me.txtCRemitterFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitterFlat.TabIndex = 530
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label143.Location = New System.Drawing.Point(5, 156)
        Me.Label143.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(156, 20)
        Me.Label143.TabIndex = 542
        Me.Label143.Text = "Flat/Door/Block No."
        '
        'cboCRemitterStatus
        '
        Me.cboCRemitterStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitterStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitterStatus.FormattingEnabled = True
        Me.cboCRemitterStatus.Items.AddRange(New Object() {"Select", "COMPANY", "FIRM", "INDIVIDUAL", "OTHERS"})
        Me.cboCRemitterStatus.Location = New System.Drawing.Point(595, 289)
        Me.cboCRemitterStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitterStatus.Name = "cboCRemitterStatus"
        Me.cboCRemitterStatus.Size = New System.Drawing.Size(269, 27)
        Me.cboCRemitterStatus.TabIndex = 540
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(592, 266)
        Me.Label144.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(57, 20)
        Me.Label144.TabIndex = 541
        Me.Label144.Text = "Status"
        '
        'txtCRemitterPrincipalPlaceOfBusiness
        '
        Me.txtCRemitterPrincipalPlaceOfBusiness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterPrincipalPlaceOfBusiness.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterPrincipalPlaceOfBusiness.Location = New System.Drawing.Point(872, 97)
        Me.txtCRemitterPrincipalPlaceOfBusiness.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterPrincipalPlaceOfBusiness.Name = "txtCRemitterPrincipalPlaceOfBusiness"
        Me.txtCRemitterPrincipalPlaceOfBusiness.Size = New System.Drawing.Size(254, 26)
        Me.txtCRemitterPrincipalPlaceOfBusiness.TabIndex = 529
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.Location = New System.Drawing.Point(644, 98)
        Me.Label132.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(215, 20)
        Me.Label132.TabIndex = 528
        Me.Label132.Text = "Principal Place of Business"
        '
        'txtCRemitterAONumber
        '
        Me.txtCRemitterAONumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterAONumber.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterAONumber.Location = New System.Drawing.Point(593, 96)
        Me.txtCRemitterAONumber.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterAONumber.Name = "txtCRemitterAONumber"
        Me.txtCRemitterAONumber.Size = New System.Drawing.Size(47, 26)
        Me.txtCRemitterAONumber.TabIndex = 527
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.Location = New System.Drawing.Point(473, 98)
        Me.Label131.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(97, 20)
        Me.Label131.TabIndex = 526
        Me.Label131.Text = "AO Number"
        '
        'txtCRemitterRangeCode
        '
        Me.txtCRemitterRangeCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterRangeCode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterRangeCode.Location = New System.Drawing.Point(396, 96)
        Me.txtCRemitterRangeCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterRangeCode.Name = "txtCRemitterRangeCode"
        Me.txtCRemitterRangeCode.Size = New System.Drawing.Size(70, 26)
        Me.txtCRemitterRangeCode.TabIndex = 525
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.Location = New System.Drawing.Point(285, 100)
        Me.Label130.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(101, 20)
        Me.Label130.TabIndex = 524
        Me.Label130.Text = "Range Code"
        '
        'txtCRemitterAOType
        '
        Me.txtCRemitterAOType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterAOType.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterAOType.Location = New System.Drawing.Point(227, 97)
        Me.txtCRemitterAOType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterAOType.Name = "txtCRemitterAOType"
        Me.txtCRemitterAOType.Size = New System.Drawing.Size(54, 26)
        Me.txtCRemitterAOType.TabIndex = 523
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.Location = New System.Drawing.Point(148, 98)
        Me.Label129.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(74, 20)
        Me.Label129.TabIndex = 522
        Me.Label129.Text = "AO Type"
        '
        'txtCRemitterAOCode
        '
        Me.txtCRemitterAOCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterAOCode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterAOCode.Location = New System.Drawing.Point(104, 97)
        Me.txtCRemitterAOCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterAOCode.Name = "txtCRemitterAOCode"
        Me.txtCRemitterAOCode.Size = New System.Drawing.Size(43, 26)
        Me.txtCRemitterAOCode.TabIndex = 521
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(8, 98)
        Me.Label128.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(88, 20)
        Me.Label128.TabIndex = 520
        Me.Label128.Text = "Area Code"
        '
        'txtCRemitterTAN
        '
        Me.txtCRemitterTAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterTAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterTAN.Location = New System.Drawing.Point(872, 68)
        Me.txtCRemitterTAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterTAN.Name = "txtCRemitterTAN"
        Me.txtCRemitterTAN.Size = New System.Drawing.Size(253, 26)
        Me.txtCRemitterTAN.TabIndex = 516
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.Location = New System.Drawing.Point(867, 46)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(130, 20)
        Me.Label125.TabIndex = 519
        Me.Label125.Text = "TAN of Remitter"
        '
        'txtCRemitterName
        '
        Me.txtCRemitterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterName.Location = New System.Drawing.Point(7, 68)
        Me.txtCRemitterName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterName.Name = "txtCRemitterName"
        Me.txtCRemitterName.Size = New System.Drawing.Size(577, 26)
        Me.txtCRemitterName.TabIndex = 514
        '
        'txtCRemitterPAN
        '
        Me.txtCRemitterPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitterPAN.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitterPAN.Location = New System.Drawing.Point(592, 68)
        Me.txtCRemitterPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitterPAN.Name = "txtCRemitterPAN"
        Me.txtCRemitterPAN.Size = New System.Drawing.Size(266, 26)
        Me.txtCRemitterPAN.TabIndex = 515
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.Location = New System.Drawing.Point(591, 46)
        Me.Label126.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(131, 20)
        Me.Label126.TabIndex = 518
        Me.Label126.Text = "PAN of Remitter"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.Location = New System.Drawing.Point(3, 46)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(152, 20)
        Me.Label127.TabIndex = 517
        Me.Label127.Text = "Name of Remitter *"
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label124.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label124.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(1, 23)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(1299, 19)
        Me.Label124.TabIndex = 82
        Me.Label124.Text = "REMITTER"
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label123.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label123.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label123.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(1, 2)
        Me.Label123.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(1299, 19)
        Me.Label123.TabIndex = 81
        Me.Label123.Text = "Section-A - General Information"
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.mskDVerDate)
        Me.TabPage4.Controls.Add(Me.Label340)
        Me.TabPage4.Controls.Add(Me.Label339)
        Me.TabPage4.Controls.Add(Me.Label338)
        Me.TabPage4.Controls.Add(Me.Label337)
        Me.TabPage4.Controls.Add(Me.cboDMyOur)
        Me.TabPage4.Controls.Add(Me.Label336)
        Me.TabPage4.Controls.Add(Me.Label333)
        Me.TabPage4.Controls.Add(Me.cboDIWe4)
        Me.TabPage4.Controls.Add(Me.Label332)
        Me.TabPage4.Controls.Add(Me.cboDIWe3)
        Me.TabPage4.Controls.Add(Me.Label327)
        Me.TabPage4.Controls.Add(Me.Label326)
        Me.TabPage4.Controls.Add(Me.cboDIWe2)
        Me.TabPage4.Controls.Add(Me.Label325)
        Me.TabPage4.Controls.Add(Me.Label324)
        Me.TabPage4.Controls.Add(Me.Label323)
        Me.TabPage4.Controls.Add(Me.txtDVerCapacity)
        Me.TabPage4.Controls.Add(Me.Label322)
        Me.TabPage4.Controls.Add(Me.Label321)
        Me.TabPage4.Controls.Add(Me.txtDVerSonDaughter)
        Me.TabPage4.Controls.Add(Me.Label320)
        Me.TabPage4.Controls.Add(Me.txtDVerName)
        Me.TabPage4.Controls.Add(Me.Label319)
        Me.TabPage4.Controls.Add(Me.cboDIWe1)
        Me.TabPage4.Controls.Add(Me.Label318)
        Me.TabPage4.Controls.Add(Me.Label317)
        Me.TabPage4.Controls.Add(Me.cboDRemittanceRBICode)
        Me.TabPage4.Controls.Add(Me.Label304)
        Me.TabPage4.Controls.Add(Me.Label305)
        Me.TabPage4.Controls.Add(Me.Label306)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceOtherNature)
        Me.TabPage4.Controls.Add(Me.cboDRemittanceCategory)
        Me.TabPage4.Controls.Add(Me.Label307)
        Me.TabPage4.Controls.Add(Me.cboDRemittanceNatureOfRemittance)
        Me.TabPage4.Controls.Add(Me.Label308)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceBSRCode)
        Me.TabPage4.Controls.Add(Me.Label309)
        Me.TabPage4.Controls.Add(Me.mskDRemittanceProposedDate)
        Me.TabPage4.Controls.Add(Me.Label310)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceBankBranch)
        Me.TabPage4.Controls.Add(Me.Label311)
        Me.TabPage4.Controls.Add(Me.Label312)
        Me.TabPage4.Controls.Add(Me.cboDRemittanceBankName)
        Me.TabPage4.Controls.Add(Me.Label313)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceOtherBank)
        Me.TabPage4.Controls.Add(Me.Label314)
        Me.TabPage4.Controls.Add(Me.Label315)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceAmtPayableForeignCurrency)
        Me.TabPage4.Controls.Add(Me.Label316)
        Me.TabPage4.Controls.Add(Me.txtDRemittanceAmtPayableINR)
        Me.TabPage4.Controls.Add(Me.txtDVerPlace)
        Me.TabPage4.Controls.Add(Me.Label303)
        Me.TabPage4.Controls.Add(Me.cboDRemitteeCountryOfResident)
        Me.TabPage4.Controls.Add(Me.Label302)
        Me.TabPage4.Controls.Add(Me.Label301)
        Me.TabPage4.Controls.Add(Me.Label299)
        Me.TabPage4.Controls.Add(Me.cboDRemitteeCurrency)
        Me.TabPage4.Controls.Add(Me.Label300)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeOtherCurrency)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeOtherCountryOfRemittance)
        Me.TabPage4.Controls.Add(Me.Label285)
        Me.TabPage4.Controls.Add(Me.Label286)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeEmail)
        Me.TabPage4.Controls.Add(Me.Label287)
        Me.TabPage4.Controls.Add(Me.cboDRemitteeCountryRemittanceMade)
        Me.TabPage4.Controls.Add(Me.Label288)
        Me.TabPage4.Controls.Add(Me.txtDRemitteePhone)
        Me.TabPage4.Controls.Add(Me.Label289)
        Me.TabPage4.Controls.Add(Me.cboDRemitteeCountry)
        Me.TabPage4.Controls.Add(Me.Label290)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeCity)
        Me.TabPage4.Controls.Add(Me.Label291)
        Me.TabPage4.Controls.Add(Me.Label292)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeRoad)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeArea)
        Me.TabPage4.Controls.Add(Me.cboDRemitteeState)
        Me.TabPage4.Controls.Add(Me.Label293)
        Me.TabPage4.Controls.Add(Me.txtDRemitteePremises)
        Me.TabPage4.Controls.Add(Me.Label294)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeZipCode)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeFlat)
        Me.TabPage4.Controls.Add(Me.Label295)
        Me.TabPage4.Controls.Add(Me.txtDRemitteePAN)
        Me.TabPage4.Controls.Add(Me.Label296)
        Me.TabPage4.Controls.Add(Me.Label297)
        Me.TabPage4.Controls.Add(Me.txtDRemitteeName)
        Me.TabPage4.Controls.Add(Me.Label298)
        Me.TabPage4.Controls.Add(Me.cboDRemitterResStatus)
        Me.TabPage4.Controls.Add(Me.Label255)
        Me.TabPage4.Controls.Add(Me.Label256)
        Me.TabPage4.Controls.Add(Me.Label257)
        Me.TabPage4.Controls.Add(Me.btnFillD1)
        Me.TabPage4.Controls.Add(Me.cboDRemitterCountry)
        Me.TabPage4.Controls.Add(Me.Label271)
        Me.TabPage4.Controls.Add(Me.txtDRemitterCity)
        Me.TabPage4.Controls.Add(Me.Label272)
        Me.TabPage4.Controls.Add(Me.Label273)
        Me.TabPage4.Controls.Add(Me.txtDRemitterRoad)
        Me.TabPage4.Controls.Add(Me.Label274)
        Me.TabPage4.Controls.Add(Me.txtDRemitterArea)
        Me.TabPage4.Controls.Add(Me.cboDRemitterState)
        Me.TabPage4.Controls.Add(Me.txtDRemitterEmail)
        Me.TabPage4.Controls.Add(Me.Label275)
        Me.TabPage4.Controls.Add(Me.txtDRemitterTAN)
        Me.TabPage4.Controls.Add(Me.Label276)
        Me.TabPage4.Controls.Add(Me.Label277)
        Me.TabPage4.Controls.Add(Me.txtDRemitterPhone)
        Me.TabPage4.Controls.Add(Me.txtDRemitterPremises)
        Me.TabPage4.Controls.Add(Me.Label280)
        Me.TabPage4.Controls.Add(Me.txtDRemitterPIN)
        Me.TabPage4.Controls.Add(Me.txtDRemitterFlat)
        Me.TabPage4.Controls.Add(Me.Label281)
        Me.TabPage4.Controls.Add(Me.txtDRemitterName)
        Me.TabPage4.Controls.Add(Me.txtDRemitterPAN)
        Me.TabPage4.Controls.Add(Me.cboDRemitterStatus)
        Me.TabPage4.Controls.Add(Me.Label282)
        Me.TabPage4.Controls.Add(Me.Label283)
        Me.TabPage4.Controls.Add(Me.Label284)
        Me.TabPage4.Controls.Add(Me.Label254)
        Me.TabPage4.Location = New System.Drawing.Point(4, 28)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1304, 627)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Pard-D"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'mskDVerDate
        '
        Me.mskDVerDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDVerDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDVerDate.Location = New System.Drawing.Point(804, 1089)
        Me.mskDVerDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDVerDate.Mask = "##/##/####"
        Me.mskDVerDate.Name = "mskDVerDate"
        Me.mskDVerDate.Size = New System.Drawing.Size(170, 25)
        Me.mskDVerDate.TabIndex = 806
        '
        'Label340
        '
        Me.Label340.AutoSize = True
        Me.Label340.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.Location = New System.Drawing.Point(724, 1092)
        Me.Label340.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(55, 20)
        Me.Label340.TabIndex = 805
        Me.Label340.Text = "Date :"
        '
        'Label339
        '
        Me.Label339.AutoSize = True
        Me.Label339.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.Location = New System.Drawing.Point(4, 1094)
        Me.Label339.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(61, 20)
        Me.Label339.TabIndex = 804
        Me.Label339.Text = "Place :"
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label338.Location = New System.Drawing.Point(3, 1070)
        Me.Label338.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(206, 20)
        Me.Label338.TabIndex = 803
        Me.Label338.Text = "deduction of tax at source."
        '
        'Label337
        '
        Me.Label337.AutoSize = True
        Me.Label337.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label337.Location = New System.Drawing.Point(712, 1036)
        Me.Label337.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(461, 20)
        Me.Label337.TabIndex = 802
        Me.Label337.Text = "liability under the Income-tax Act as a person responsible for"
        '
        'cboDMyOur
        '
        Me.cboDMyOur.FormattingEnabled = True
        Me.cboDMyOur.Items.AddRange(New Object() {"my", "our"})
        Me.cboDMyOur.Location = New System.Drawing.Point(645, 1035)
        Me.cboDMyOur.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDMyOur.Name = "cboDMyOur"
        Me.cboDMyOur.Size = New System.Drawing.Size(57, 24)
        Me.cboDMyOur.TabIndex = 801
        '
        'Label336
        '
        Me.Label336.AutoSize = True
        Me.Label336.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label336.Location = New System.Drawing.Point(3, 1036)
        Me.Label336.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(603, 20)
        Me.Label336.TabIndex = 800
        Me.Label336.Text = "recipient of the above remittance as well as documents required for determining"
        '
        'Label333
        '
        Me.Label333.AutoSize = True
        Me.Label333.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label333.Location = New System.Drawing.Point(67, 1004)
        Me.Label333.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label333.Name = "Label333"
        Me.Label333.Size = New System.Drawing.Size(1084, 20)
        Me.Label333.TabIndex = 799
        Me.Label333.Text = "further undertake to submit the requisite documents for enabling the income-tax a" & _
    "uthorities to determine the nature and amount of income of the "
        '
        'cboDIWe4
        '
        Me.cboDIWe4.FormattingEnabled = True
        Me.cboDIWe4.Items.AddRange(New Object() {"I", "We"})
        Me.cboDIWe4.Location = New System.Drawing.Point(7, 1003)
        Me.cboDIWe4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDIWe4.Name = "cboDIWe4"
        Me.cboDIWe4.Size = New System.Drawing.Size(57, 24)
        Me.cboDIWe4.TabIndex = 798
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label332.Location = New System.Drawing.Point(284, 974)
        Me.Label332.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(890, 20)
        Me.Label332.TabIndex = 797
        Me.Label332.Text = "shall also be subject to the provisions of penalty for the said default as per th" & _
    "e provisions of the  Income-tax Act, 1961."
        '
        'cboDIWe3
        '
        Me.cboDIWe3.FormattingEnabled = True
        Me.cboDIWe3.Items.AddRange(New Object() {"I", "We"})
        Me.cboDIWe3.Location = New System.Drawing.Point(220, 967)
        Me.cboDIWe3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDIWe3.Name = "cboDIWe3"
        Me.cboDIWe3.Size = New System.Drawing.Size(57, 24)
        Me.cboDIWe3.TabIndex = 796
        '
        'Label327
        '
        Me.Label327.AutoSize = True
        Me.Label327.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label327.Location = New System.Drawing.Point(5, 972)
        Me.Label327.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(213, 20)
        Me.Label327.TabIndex = 795
        Me.Label327.Text = "be, along with interest due. "
        '
        'Label326
        '
        Me.Label326.AutoSize = True
        Me.Label326.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label326.Location = New System.Drawing.Point(625, 939)
        Me.Label326.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label326.Name = "Label326"
        Me.Label326.Size = New System.Drawing.Size(588, 20)
        Me.Label326.TabIndex = 794
        Me.Label326.Text = " undertake to pay the amount of tax not deducted or not paid, as the case may"
        '
        'cboDIWe2
        '
        Me.cboDIWe2.FormattingEnabled = True
        Me.cboDIWe2.Items.AddRange(New Object() {"I", "We"})
        Me.cboDIWe2.Location = New System.Drawing.Point(559, 938)
        Me.cboDIWe2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDIWe2.Name = "cboDIWe2"
        Me.cboDIWe2.Size = New System.Drawing.Size(57, 24)
        Me.cboDIWe2.TabIndex = 793
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label325.Location = New System.Drawing.Point(5, 939)
        Me.Label325.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(529, 20)
        Me.Label325.TabIndex = 792
        Me.Label325.Text = "been deducted or after deduction has not been paid or not paid in full, "
        '
        'Label324
        '
        Me.Label324.AutoSize = True
        Me.Label324.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label324.Location = New System.Drawing.Point(5, 907)
        Me.Label324.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(1164, 20)
        Me.Label324.TabIndex = 791
        Me.Label324.Text = " And belief and no relevant information has been concealed.  In a case where it is" & _
    " found that the tax actually deductible on the amount of remittance has not"
        '
        'Label323
        '
        Me.Label323.AutoSize = True
        Me.Label323.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label323.Location = New System.Drawing.Point(463, 876)
        Me.Label323.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(717, 20)
        Me.Label323.TabIndex = 790
        Me.Label323.Text = "(designation) solemnly declare that the information given above is true to the be" & _
    "st of knowledge"
        '
        'txtDVerCapacity
        '
        Me.txtDVerCapacity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDVerCapacity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDVerCapacity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDVerCapacity.Location = New System.Drawing.Point(109, 875)
        Me.txtDVerCapacity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDVerCapacity.Name = "txtDVerCapacity"
        Me.txtDVerCapacity.Size = New System.Drawing.Size(349, 25)
        Me.txtDVerCapacity.TabIndex = 789
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label322.Location = New System.Drawing.Point(5, 878)
        Me.Label322.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(90, 20)
        Me.Label322.TabIndex = 788
        Me.Label322.Text = "capacity of"
        '
        'Label321
        '
        Me.Label321.AutoSize = True
        Me.Label321.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label321.Location = New System.Drawing.Point(1159, 849)
        Me.Label321.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(50, 20)
        Me.Label321.TabIndex = 787
        Me.Label321.Text = "in the"
        '
        'txtDVerSonDaughter
        '
        Me.txtDVerSonDaughter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDVerSonDaughter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    End Sub
End Class
