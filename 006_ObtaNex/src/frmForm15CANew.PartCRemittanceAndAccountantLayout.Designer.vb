Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Me.txtCRemittanceOtherBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceOtherBank.Name = "txtCRemittanceOtherBank"
        Me.txtCRemittanceOtherBank.ReadOnly = True
        Me.txtCRemittanceOtherBank.Size = New System.Drawing.Size(363, 25)
        Me.txtCRemittanceOtherBank.TabIndex = 749
        '
        'txtCRemittanceBranchOfBank
        '
        Me.txtCRemittanceBranchOfBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemittanceBranchOfBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemittanceBranchOfBank.Location = New System.Drawing.Point(224, 1196)
        Me.txtCRemittanceBranchOfBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceBranchOfBank.Name = "txtCRemittanceBranchOfBank"
        Me.txtCRemittanceBranchOfBank.Size = New System.Drawing.Size(362, 25)
        Me.txtCRemittanceBranchOfBank.TabIndex = 750
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.Location = New System.Drawing.Point(31, 1198)
        Me.Label191.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(161, 20)
        Me.Label191.TabIndex = 752
        Me.Label191.Text = "Branch of the bank *"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(13, 1141)
        Me.Label186.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(146, 20)
        Me.Label186.TabIndex = 745
        Me.Label186.Text = "2. Amount payable"
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.Location = New System.Drawing.Point(196, 1141)
        Me.Label187.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(159, 20)
        Me.Label187.TabIndex = 746
        Me.Label187.Text = "In foreign currency *"
        '
        'txtCRemittanceRemittanceAmountPayableForeign
        '
        Me.txtCRemittanceRemittanceAmountPayableForeign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemittanceRemittanceAmountPayableForeign.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemittanceRemittanceAmountPayableForeign.Location = New System.Drawing.Point(403, 1140)
        Me.txtCRemittanceRemittanceAmountPayableForeign.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceRemittanceAmountPayableForeign.Name = "txtCRemittanceRemittanceAmountPayableForeign"
        Me.txtCRemittanceRemittanceAmountPayableForeign.Size = New System.Drawing.Size(183, 25)
        Me.txtCRemittanceRemittanceAmountPayableForeign.TabIndex = 743
        Me.txtCRemittanceRemittanceAmountPayableForeign.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label188.Location = New System.Drawing.Point(597, 1141)
        Me.Label188.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(112, 20)
        Me.Label188.TabIndex = 747
        Me.Label188.Text = "In Indian Rs. *"
        '
        'txtCRemittanceRemittanceAmountPayableINR
        '
        Me.txtCRemittanceRemittanceAmountPayableINR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemittanceRemittanceAmountPayableINR.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemittanceRemittanceAmountPayableINR.Location = New System.Drawing.Point(903, 1138)
        Me.txtCRemittanceRemittanceAmountPayableINR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceRemittanceAmountPayableINR.Name = "txtCRemittanceRemittanceAmountPayableINR"
        Me.txtCRemittanceRemittanceAmountPayableINR.Size = New System.Drawing.Size(363, 25)
        Me.txtCRemittanceRemittanceAmountPayableINR.TabIndex = 744
        Me.txtCRemittanceRemittanceAmountPayableINR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(595, 1113)
        Me.Label182.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(205, 20)
        Me.Label182.TabIndex = 742
        Me.Label182.Text = "In Case of Other Currency"
        '
        'cboCRemittanceCurrency
        '
        Me.cboCRemittanceCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemittanceCurrency.DropDownWidth = 500
        Me.cboCRemittanceCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboCRemittanceCurrency.FormattingEnabled = True
        Me.cboCRemittanceCurrency.Items.AddRange(New Object() {"AFGAHANI", "ALBANIAN LEK", "ALGERIAN DINAR", " AndORAN PESTA", "ANGOLAN NEW KWANZA", "ARGEBTINE PESOS", "ARMENIAN DRAM", "ARUBAN GUILDER", "AUSTRALIAN DOLLAR", "AUSTRIAN SCHILLING", "AZERBAIJAN MANAT", "BAHAMIAN DOLLAR", "BAHRAINI DINAR", "BANGLADESH TAKA", "BARBADOS DOLLAR", "BELARUSSIAN RUBLE", "BELGIAN FRANC", "BELIZE DOLLAR", "BERMUDIAN DOLLAR", "BHUTAN NGULTRUM", "BOLIVIAN BOLIVIANO", "BOTSWANA PULA", "BRAZILIAN REAL", "BRUNEI DOLLAR", "BULGARIAN LEV", "BURUNDI FRANC", "CBMBODIAN REIL", "CBNDIAN DOLLAR", "CBPE VERDE ESCUDO", "CBYMAN ISLANDS DOLLAR", "CFP FRANCS", "CHILEAN PESO", "COLOMBIAN PESO", "COMOROS FRANC", "COSTA RICBN COLON", "CROATIA KUNA", "CUBAN PESO", "CYPRUS POUND", "DANISH KRONE", "DEUTSCH MARK", "DJIBOUTI FRANC", "DOBRA", "DOMINICBN PESO", "EAST CBRRIBEAN DOLLAR", "ECUADOR SUCRE", "EGYPTIAN POUND", "EL SALVADOR COLON", "ESTONIAN KROON", "ETHOPIAN BIRR", "EURO", "FALKLAND ISLANDSPOUND", "FIJI DOLLAR", "FINISH MARKKA", "FRENCH FRANC", "GAMBIAN DALASI", "GEORGIAN LARI", "GHANA CEDI", "GIBRALTAR POUND", "GREEN DRACHMA", "GUATEMALA QUETZAL", "GUINEA FRANC", "GUINEA-BISSAU PESO", "GUYANA DOLLAR", "HAITI GOURDE", "HONDURAS LEMPIRA", "HONGKONG DOLLAR", "HRYVNIA", "HUNGARIAN FORINT", "ICELAND KRONA", "INDIAN RUPEE", "INDONESIAN RUPIAH", "IRANIAN RIAL", "IRAQI DINAR", "IRISH POUNDS", "ISRAELI SHEKEL", "ITALIAN LIRA", "JAMAICBN DOLLAR", "JAPANESE YEN", "JORDANIAN DINAR", "KAZAKSTAN TENGE", "KENYAN SHILLING", "KINA", "KORUNA", "KUWAITI DINAR", "KWACHA", "KYAT", "KYRGYZSTAN SOM", "LAOS KIP", "LATVIAN LAT", "LEBANESE POUND", "LEONE", "LESOTHO LOTI", "LIBERIAN DOLLAR", "LIBYAN DINAR", "LILANGENI", "LITHUANIAN LITAS", "LUXEMBOURG FRANCS", "MACBU PATACB", "MACEDONIAN DENAR", "MALAGASSY FRANC", "MALAWIAN KWACHA", "MALAYSIAN RINGGIT", "MALTESE LIRA", "MAURITANIAN OUGUIYA", "MAURITIUS RUPEE", "MEXICBN PESO", "MOLDOVAN LEU", "MONGOLIAN TUGRIK", "MORACCBN DIRHAM", "MOZAMBIQUE METICBL", "NAMIBIA DOLLAR", "NEPALESE RUPEE", "NETHERLAND ANTILLIAN GUILDER", "NETHERLANDS GUILDER", "NEW DINAR", "NEW TAIWAN DOLLAR", "NEW ZEALAND DOLLAR", "NICBRAGUAN CORDOBA ORO", "NIGERIAN NAIRA", "NORTH KOREAN WON", "NORWEGIAN KRONES", "PAKISTANI RUPEE", "PANAMAN BALBOA", "PARAGUAY GUARANI", "PARANGA", "PERUVIAN NUEVO SOL", "PESO", "PHILLIPINES PESOS", "POLISH ZLOTY", "PORTUGUESE ESCUDO", "POUND STERLING", "QATARI RIAL", "RAND", "RIAL OMANIS", "ROMANIAN LEU", "ROUBLE", "RWANDA FRANC", "SAUDI RIYAL", "SEYCHELLES RUPEE", "SINGAPORE DOLLAR", "SLOVAKI KORUNA", "SLOVENIAN TOLAR", "SOLOMAN ISLANDS DOLLAR", "SOMALI SHILLING", "SOUTH KOREAN WON", "SPANISH PESETA", ">SRI LANKA RUPEE", "ST. HELENA POUND", "SUDANESE DINAR", "SURINAME GUILDER", "SWEDISH KRONA", "SWISS FRANC", "SYRIAN POUND", "TAJIK ROUBLE", "TALA", "TANZANIAN SCHILLING", "THAI BAHTS", "TIMOR ESCUDO", "TRINIDAD & TOBAGO DOLLAR", "TURKEMENI MANAT", "TURKISH LIRA", "TURNISIAN DINAR", "UAE DIRHAM", "UGANDA SHILLING", "US DOLLAR", "UZBEKISTAN SUM", "VATU", "VENEZUELAN BOLIVAR", "VIETNAM DONG", "YEMENI RIAL", "YUAN RENMINBI", "ZAIRE", "ZIMBABWE DOLLAR", "CFA FRANC", "OTHERS"})
        Me.cboCRemittanceCurrency.Location = New System.Drawing.Point(403, 1110)
        Me.cboCRemittanceCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemittanceCurrency.Name = "cboCRemittanceCurrency"
        Me.cboCRemittanceCurrency.Size = New System.Drawing.Size(181, 25)
        Me.cboCRemittanceCurrency.TabIndex = 737
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(595, 1083)
        Me.Label183.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(210, 20)
        Me.Label183.TabIndex = 741
        Me.Label183.Text = "In case of Country is Other"
        '
        'txtCRemittanceOtherCountry
        '
        Me.txtCRemittanceOtherCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemittanceOtherCountry.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemittanceOtherCountry.Location = New System.Drawing.Point(903, 1081)
        Me.txtCRemittanceOtherCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceOtherCountry.Name = "txtCRemittanceOtherCountry"
        Me.txtCRemittanceOtherCountry.ReadOnly = True
        Me.txtCRemittanceOtherCountry.Size = New System.Drawing.Size(363, 25)
        Me.txtCRemittanceOtherCountry.TabIndex = 736
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label184.Location = New System.Drawing.Point(13, 1084)
        Me.Label184.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(305, 20)
        Me.Label184.TabIndex = 739
        Me.Label184.Text = "1. Country to which remittance is made "
        '
        'cboCRemittanceCountry
        '
        Me.cboCRemittanceCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemittanceCountry.DropDownWidth = 500
        Me.cboCRemittanceCountry.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemittanceCountry.FormattingEnabled = True
        Me.cboCRemittanceCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboCRemittanceCountry.Location = New System.Drawing.Point(403, 1081)
        Me.cboCRemittanceCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemittanceCountry.MaxDropDownItems = 20
        Me.cboCRemittanceCountry.Name = "cboCRemittanceCountry"
        Me.cboCRemittanceCountry.Size = New System.Drawing.Size(183, 25)
        Me.cboCRemittanceCountry.TabIndex = 735
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.Location = New System.Drawing.Point(32, 1113)
        Me.Label185.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(93, 20)
        Me.Label185.TabIndex = 740
        Me.Label185.Text = "Currency: *"
        '
        'txtCRemittanceOtherCurrency
        '
        Me.txtCRemittanceOtherCurrency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemittanceOtherCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemittanceOtherCurrency.Location = New System.Drawing.Point(903, 1110)
        Me.txtCRemittanceOtherCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemittanceOtherCurrency.Name = "txtCRemittanceOtherCurrency"
        Me.txtCRemittanceOtherCurrency.ReadOnly = True
        Me.txtCRemittanceOtherCurrency.Size = New System.Drawing.Size(363, 25)
        Me.txtCRemittanceOtherCurrency.TabIndex = 738
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label181.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label181.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.Location = New System.Drawing.Point(1, 1028)
        Me.Label181.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(1299, 19)
        Me.Label181.TabIndex = 734
        Me.Label181.Text = "Section-B - PARTICULARS OF REMITTANCE AND TDS   ( as per certificate of the accou" &
    "ntant) "
        '
        'txtCAOCertNo
        '
        Me.txtCAOCertNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAOCertNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAOCertNo.Location = New System.Drawing.Point(559, 999)
        Me.txtCAOCertNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAOCertNo.Name = "txtCAOCertNo"
        Me.txtCAOCertNo.Size = New System.Drawing.Size(218, 26)
        Me.txtCAOCertNo.TabIndex = 733
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.Location = New System.Drawing.Point(11, 1001)
        Me.Label180.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(197, 20)
        Me.Label180.TabIndex = 732
        Me.Label180.Text = "Order/ certificate number"
        '
        'mskCAOOrderDate
        '
        Me.mskCAOOrderDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCAOOrderDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCAOOrderDate.Location = New System.Drawing.Point(559, 972)
        Me.mskCAOOrderDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskCAOOrderDate.Mask = "##/##/####"
        Me.mskCAOOrderDate.Name = "mskCAOOrderDate"
        Me.mskCAOOrderDate.Size = New System.Drawing.Size(218, 25)
        Me.mskCAOOrderDate.TabIndex = 731
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.Location = New System.Drawing.Point(11, 974)
        Me.Label179.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(187, 20)
        Me.Label179.TabIndex = 730
        Me.Label179.Text = "Date of order/certificate"
        '
        'txtCAODesignation
        '
        Me.txtCAODesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAODesignation.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAODesignation.Location = New System.Drawing.Point(559, 944)
        Me.txtCAODesignation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAODesignation.Name = "txtCAODesignation"
        Me.txtCAODesignation.Size = New System.Drawing.Size(570, 26)
        Me.txtCAODesignation.TabIndex = 729
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(11, 948)
        Me.Label178.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(524, 20)
        Me.Label178.TabIndex = 728
        Me.Label178.Text = "Designation of the Assessing Officer who issued the order/certificate"
        '
        'txtCAOName
        '
        Me.txtCAOName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAOName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAOName.Location = New System.Drawing.Point(559, 916)
        Me.txtCAOName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAOName.Name = "txtCAOName"
        Me.txtCAOName.Size = New System.Drawing.Size(570, 26)
        Me.txtCAOName.TabIndex = 727
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.Location = New System.Drawing.Point(11, 917)
        Me.Label177.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(484, 20)
        Me.Label177.TabIndex = 726
        Me.Label177.Text = "Name of the Assessing Officer who issued the order/certificate "
        '
        'cboCAOSection
        '
        Me.cboCAOSection.FormattingEnabled = True
        Me.cboCAOSection.Items.AddRange(New Object() {"195(2)", "195(3)", "197"})
        Me.cboCAOSection.Location = New System.Drawing.Point(937, 889)
        Me.cboCAOSection.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCAOSection.Name = "cboCAOSection"
        Me.cboCAOSection.Size = New System.Drawing.Size(191, 24)
        Me.cboCAOSection.TabIndex = 725
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.Location = New System.Drawing.Point(11, 891)
        Me.Label176.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(429, 20)
        Me.Label176.TabIndex = 724
        Me.Label176.Text = "Section under which order/certificate has been obtained "
        '
        'cboCAOYesNo
        '
        Me.cboCAOYesNo.FormattingEnabled = True
        Me.cboCAOYesNo.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboCAOYesNo.Location = New System.Drawing.Point(937, 862)
        Me.cboCAOYesNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCAOYesNo.Name = "cboCAOYesNo"
        Me.cboCAOYesNo.Size = New System.Drawing.Size(192, 24)
        Me.cboCAOYesNo.TabIndex = 723
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.Location = New System.Drawing.Point(11, 863)
        Me.Label175.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(899, 20)
        Me.Label175.TabIndex = 722
        Me.Label175.Text = "Whether any order/ certificate u/s 195(2)/ 195(3)/ 197 of Income-tax Act has been" &
    " obtained from the Assessing Officer. "
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label174.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label174.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label174.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(1, 839)
        Me.Label174.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(1299, 19)
        Me.Label174.TabIndex = 721
        Me.Label174.Text = "A.O. ORDER"
        '
        'txtCAccountantCertNo
        '
        Me.txtCAccountantCertNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantCertNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantCertNo.Location = New System.Drawing.Point(293, 810)
        Me.txtCAccountantCertNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantCertNo.Name = "txtCAccountantCertNo"
        Me.txtCAccountantCertNo.Size = New System.Drawing.Size(293, 26)
        Me.txtCAccountantCertNo.TabIndex = 720
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.Location = New System.Drawing.Point(11, 814)
        Me.Label173.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(112, 20)
        Me.Label173.TabIndex = 719
        Me.Label173.Text = "Certificate No"
        '
        'mskCAccountantCertificateDate
        '
        Me.mskCAccountantCertificateDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskCAccountantCertificateDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCAccountantCertificateDate.Location = New System.Drawing.Point(879, 780)
        Me.mskCAccountantCertificateDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskCAccountantCertificateDate.Mask = "##/##/####"
        Me.mskCAccountantCertificateDate.Name = "mskCAccountantCertificateDate"
        Me.mskCAccountantCertificateDate.Size = New System.Drawing.Size(253, 25)
        Me.mskCAccountantCertificateDate.TabIndex = 718
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.Location = New System.Drawing.Point(595, 784)
        Me.Label172.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(269, 20)
        Me.Label172.TabIndex = 608
        Me.Label172.Text = "Date of certificate (DD/MM/YYYY) "
        '
        'txtCAccountantRegNo
        '
        Me.txtCAccountantRegNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantRegNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantRegNo.Location = New System.Drawing.Point(293, 782)
        Me.txtCAccountantRegNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantRegNo.Name = "txtCAccountantRegNo"
        Me.txtCAccountantRegNo.Size = New System.Drawing.Size(293, 26)
        Me.txtCAccountantRegNo.TabIndex = 607
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(11, 785)
        Me.Label171.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(260, 20)
        Me.Label171.TabIndex = 606
        Me.Label171.Text = "Registration no. of the accountant"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.Location = New System.Drawing.Point(876, 729)
        Me.Label163.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(74, 20)
        Me.Label163.TabIndex = 605
        Me.Label163.Text = "Pin code"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.Location = New System.Drawing.Point(597, 729)
        Me.Label164.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(67, 20)
        Me.Label164.TabIndex = 604
        Me.Label164.Text = "Country"
        '
        'cboCAccountantCountry
        '
        Me.cboCAccountantCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAccountantCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCAccountantCountry.FormattingEnabled = True
        Me.cboCAccountantCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboCAccountantCountry.Location = New System.Drawing.Point(599, 752)
        Me.cboCAccountantCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCAccountantCountry.Name = "cboCAccountantCountry"
        Me.cboCAccountantCountry.Size = New System.Drawing.Size(269, 27)
        Me.cboCAccountantCountry.TabIndex = 596
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.Location = New System.Drawing.Point(292, 729)
        Me.Label165.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(48, 20)
        Me.Label165.TabIndex = 603
        Me.Label165.Text = "State"
        '
        'txtCAccountantCity
        '
        Me.txtCAccountantCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantCity.Location = New System.Drawing.Point(13, 752)
        Me.txtCAccountantCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantCity.Name = "txtCAccountantCity"
        Me.txtCAccountantCity.Size = New System.Drawing.Size(274, 26)
        Me.txtCAccountantCity.TabIndex = 594
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(9, 729)
        Me.Label166.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(143, 20)
        Me.Label166.TabIndex = 602
        Me.Label166.Text = "Town/City/District"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.Location = New System.Drawing.Point(595, 674)
        Me.Label167.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(192, 20)
        Me.Label167.TabIndex = 601
        Me.Label167.Text = " Road/Street/Post Office"
        '
        'txtCAccountantRoad
        '
        Me.txtCAccountantRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantRoad.Location = New System.Drawing.Point(599, 698)
        Me.txtCAccountantRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantRoad.Name = "txtCAccountantRoad"
        Me.txtCAccountantRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtCAccountantRoad.TabIndex = 592
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.Location = New System.Drawing.Point(876, 674)
        Me.Label168.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(107, 20)
        Me.Label168.TabIndex = 600
        Me.Label168.Text = "Area/Locality"
        '
        'txtCAccountantArea
        '
        Me.txtCAccountantArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantArea.Location = New System.Drawing.Point(879, 698)
        Me.txtCAccountantArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantArea.Name = "txtCAccountantArea"
        Me.txtCAccountantArea.Size = New System.Drawing.Size(253, 26)
        Me.txtCAccountantArea.TabIndex = 593
        '
        'cboCAccountantState
        '
        Me.cboCAccountantState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCAccountantState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCAccountantState.FormattingEnabled = True
        Me.cboCAccountantState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboCAccountantState.Location = New System.Drawing.Point(293, 752)
        Me.cboCAccountantState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCAccountantState.Name = "cboCAccountantState"
        Me.cboCAccountantState.Size = New System.Drawing.Size(292, 27)
        Me.cboCAccountantState.TabIndex = 595
        '
        'txtCAccountantPremises
        '
        Me.txtCAccountantPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantPremises.Location = New System.Drawing.Point(293, 698)
        Me.txtCAccountantPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantPremises.Name = "txtCAccountantPremises"
        Me.txtCAccountantPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtCAccountantPremises.TabIndex = 591
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.Location = New System.Drawing.Point(291, 674)
        Me.Label169.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(278, 20)
        Me.Label169.TabIndex = 599
        Me.Label169.Text = "Name of Premises /Building/ Village"
        '
        'txtCAccountantPincode
        '
        Me.txtCAccountantPincode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantPincode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantPincode.Location = New System.Drawing.Point(879, 752)
        Me.txtCAccountantPincode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantPincode.Name = "txtCAccountantPincode"
        Me.txtCAccountantPincode.Size = New System.Drawing.Size(253, 26)
        Me.txtCAccountantPincode.TabIndex = 597
        '
        'txtCAccountantFlat
        '
        Me.txtCAccountantFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantFlat.Location = New System.Drawing.Point(12, 698)
        Me.txtCAccountantFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantFlat.Name = "txtCAccountantFlat"
        Me.txtCAccountantFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtCAccountantFlat.TabIndex = 590
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(9, 674)
        Me.Label170.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(156, 20)
        Me.Label170.TabIndex = 598
        Me.Label170.Text = "Flat/Door/Block No."
        '
        'txtCAccountantFirmName
        '
        Me.txtCAccountantFirmName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantFirmName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantFirmName.Location = New System.Drawing.Point(400, 639)
        Me.txtCAccountantFirmName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantFirmName.Name = "txtCAccountantFirmName"
        Me.txtCAccountantFirmName.Size = New System.Drawing.Size(729, 26)
        Me.txtCAccountantFirmName.TabIndex = 589
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(11, 642)
        Me.Label162.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(376, 20)
        Me.Label162.TabIndex = 588
        Me.Label162.Text = "Name of the proprietorship/firm of the accountant"
        '
        'txtCAccountantName
        '
        Me.txtCAccountantName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCAccountantName.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCAccountantName.Location = New System.Drawing.Point(400, 610)
        Me.txtCAccountantName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAccountantName.Name = "txtCAccountantName"
        Me.txtCAccountantName.Size = New System.Drawing.Size(729, 26)
        Me.txtCAccountantName.TabIndex = 587
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.Location = New System.Drawing.Point(11, 614)
        Me.Label161.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(359, 20)
        Me.Label161.TabIndex = 586
        Me.Label161.Text = "Name of the Accountant signing the certificate "
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label160.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label160.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label160.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.Location = New System.Drawing.Point(1, 590)
        Me.Label160.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(1299, 19)
        Me.Label160.TabIndex = 584
        Me.Label160.Text = "ACCOUNTANT "
        '
        'txtCRemitteePrincipalPlaceOfBusiness
        '
        Me.txtCRemitteePrincipalPlaceOfBusiness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteePrincipalPlaceOfBusiness.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteePrincipalPlaceOfBusiness.Location = New System.Drawing.Point(292, 561)
        Me.txtCRemitteePrincipalPlaceOfBusiness.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteePrincipalPlaceOfBusiness.Name = "txtCRemitteePrincipalPlaceOfBusiness"
        Me.txtCRemitteePrincipalPlaceOfBusiness.Size = New System.Drawing.Size(838, 26)
        Me.txtCRemitteePrincipalPlaceOfBusiness.TabIndex = 583
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.Location = New System.Drawing.Point(11, 565)
        Me.Label159.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(215, 20)
        Me.Label159.TabIndex = 582
        Me.Label159.Text = "Principal Place of Business"
        '
        'txtCRemitteeRemittanceMadeOtherCountry
        '
        Me.txtCRemitteeRemittanceMadeOtherCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeRemittanceMadeOtherCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeRemittanceMadeOtherCountry.Location = New System.Drawing.Point(879, 532)
        Me.txtCRemitteeRemittanceMadeOtherCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeRemittanceMadeOtherCountry.Name = "txtCRemitteeRemittanceMadeOtherCountry"
        Me.txtCRemitteeRemittanceMadeOtherCountry.ReadOnly = True
        Me.txtCRemitteeRemittanceMadeOtherCountry.Size = New System.Drawing.Size(251, 26)
        Me.txtCRemitteeRemittanceMadeOtherCountry.TabIndex = 581
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.Location = New System.Drawing.Point(875, 453)
        Me.Label146.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(72, 20)
        Me.Label146.TabIndex = 580
        Me.Label146.Text = "Zip code"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.Location = New System.Drawing.Point(875, 396)
        Me.Label147.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(107, 20)
        Me.Label147.TabIndex = 579
        Me.Label147.Text = "Area/Locality"
        '
        'txtCRemitteeEMail
        '
        Me.txtCRemitteeEMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteeEMail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteeEMail.Location = New System.Drawing.Point(12, 533)
        Me.txtCRemitteeEMail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteeEMail.Name = "txtCRemitteeEMail"
        Me.txtCRemitteeEMail.Size = New System.Drawing.Size(274, 26)
        Me.txtCRemitteeEMail.TabIndex = 567
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.Location = New System.Drawing.Point(9, 510)
        Me.Label148.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(118, 20)
        Me.Label148.TabIndex = 578
        Me.Label148.Text = "Email Address"
        '
        'cboCRemitteeCountryRemittanceMade
        '
        Me.cboCRemitteeCountryRemittanceMade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitteeCountryRemittanceMade.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitteeCountryRemittanceMade.FormattingEnabled = True
        Me.cboCRemitteeCountryRemittanceMade.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboCRemitteeCountryRemittanceMade.Location = New System.Drawing.Point(597, 532)
        Me.cboCRemitteeCountryRemittanceMade.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitteeCountryRemittanceMade.Name = "cboCRemitteeCountryRemittanceMade"
        Me.cboCRemitteeCountryRemittanceMade.Size = New System.Drawing.Size(265, 27)
        Me.cboCRemitteeCountryRemittanceMade.TabIndex = 569
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.Location = New System.Drawing.Point(289, 510)
        Me.Label149.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(86, 20)
        Me.Label149.TabIndex = 577
        Me.Label149.Text = "Phone No."
        '
        'txtCRemitteePhone
        '
        Me.txtCRemitteePhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCRemitteePhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRemitteePhone.Location = New System.Drawing.Point(292, 533)
        Me.txtCRemitteePhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCRemitteePhone.Name = "txtCRemitteePhone"
        Me.txtCRemitteePhone.Size = New System.Drawing.Size(293, 26)
        Me.txtCRemitteePhone.TabIndex = 568
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.Location = New System.Drawing.Point(593, 508)
        Me.Label150.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(292, 20)
        Me.Label150.TabIndex = 576
        Me.Label150.Text = "Country to Which Remittance is made"
        '
        'cboCRemitteeCountry
        '
        Me.cboCRemitteeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCRemitteeCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCRemitteeCountry.FormattingEnabled = True
        Me.cboCRemitteeCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboCRemitteeCountry.Location = New System.Drawing.Point(597, 476)
        Me.cboCRemitteeCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboCRemitteeCountry.Name = "cboCRemitteeCountry"
        Me.cboCRemitteeCountry.Size = New System.Drawing.Size(265, 27)
        Me.cboCRemitteeCountry.TabIndex = 565
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.Location = New System.Drawing.Point(289, 453)
        Me.Label151.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(48, 20)
        Me.Label151.TabIndex = 575
        Me.Label151.Text = "State"
        '
        'txtCRemitteeCity
        '
        Me.txtCRemitteeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub
End Class
