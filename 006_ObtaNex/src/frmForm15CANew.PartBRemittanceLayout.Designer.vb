Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmForm15CANew))
        Me.cboBNatureOfRemittanceCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBNatureOfRemittanceCode.Name = "cboBNatureOfRemittanceCode"
        Me.cboBNatureOfRemittanceCode.Size = New System.Drawing.Size(359, 25)
        Me.cboBNatureOfRemittanceCode.TabIndex = 749
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(584, 881)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(193, 20)
        Me.Label104.TabIndex = 752
        Me.Label104.Text = "On case of Other Nature"
        '
        'cboBNatureOfRemittance
        '
        Me.cboBNatureOfRemittance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBNatureOfRemittance.DropDownWidth = 600
        Me.cboBNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboBNatureOfRemittance.FormattingEnabled = True
        Me.cboBNatureOfRemittance.Items.AddRange(New Object() {"ADVERTISEMENT FEE-16.1", "AMC CHARGES-16.2", "ARCHITECTURAL SERVICES-16.3", "BANDWIDTH CHARGES-16.4", "BROKEREAGE CHARGES-16.5", "BUSINESS INCOME OTHER THAN THAT COVERED BY CATEGORIES ABOVE-16.6", "CARGO HANDLING SERVICES INSPECTION and LOGISTICS SERVICES-16.7", "CELLULAR ROAMING CHARGES-16.8", "CHARTER HIRE CHARGES (SHIPPING)-16.9", "CLEARING and FORWARDING CHARGES-16.10", "COMMISSION-16.11", "COMMUNICATION CHARGES-16.12", "CONSULTING SERVICES-16.13", "DESIGNING FEE-16.14", "DIRECTORS FEES-16.15", "DIVIDEND-16.16", "DRILLING-16.17", "ENGINEERING SERVICES-16.18", "EQUIPMENT RENTAL CHARGES-16.19", "FABRICATION SERVICES-16.20", "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-16.21", "FREIGHT CHARGES-16.22", "INCOME FROM IMMOVEABLE PROPERTY-16.23", "INCOME FROM SHIPPING, INLAND WATERWAYS OR AIR TRANSPORT-16.24", "INSTALLATION and COMMISSIONING SERVICES-16.25", "INSURANCE COMMISSIONS-16.26", "INTEREST PAYMENT-16.27", "INVESTMENT INCOME-16.28", "LEASE PAYMENT-16.29", "LICENSING FEE-16.30", "LONG TERM CAPITAL GAINS-16.31", "MEMBERSHIP FEE-16.32", "MOBILESTATION CHARGES-16.33", "PAYMENTS FOR SOFTWARE BUNDLED WITH HARDWARE-16.34", "PAYMENTS TO PROFESSORS, TEACHERS OR RESEARCH SCHOLARS-16.35", "PAYMENTS TO SPORTS PERSON and ARTISTS-16.36", "PAYMENTS TO STUDENTS OR BUSINESS APPRENTICE-16.37", "PENSIONS(OTHER THAN THOSE RELATED TO PAST EMPLOYMENT)-16.38", "PROCESSING CHARGES-16.39", "PROFESSIONAL SERVICES-16.40", "PURCHASE OF SOFTWARE-16.41", "RandD CHARGES-16.42", "REGISTRATION CHARGES-16.43", "REIMBURSEMENT OF EXPENSES-16.44", "REPATRIATION OF SURPLUS FUNDS-16.45", "RETAINERSHIP FEES-16.46", "RETENTION FEES-16.47", "ROYALTY-16.48", "SALES AND MARKETING SERVICES-16.49", "SEISMIC DATA PROCESSING-16.50", "SHORT TERM CAPITAL GAINS-16.51", "SOFTWARE LICENCES-16.52", "SPONSORSHIP FEES-16.53", "SUBSCRIPTION FEES-16.54", "SUPERVISION CHARGES-16.55", "SURVEY FEES-16.56", "TELECASTING SERVICES-16.57", "TENDER FEES-16.58", "TESTING CHARGES-16.59", "TRAINING-16.60", "WARRANTY SERVICES-16.61", "WINNING FROM HORSE RACES-16.62", "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-16.63", "CONSULAR RECEIPTS-16.64", "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-16.99"})
        Me.cboBNatureOfRemittance.Location = New System.Drawing.Point(435, 881)
        Me.cboBNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBNatureOfRemittance.Name = "cboBNatureOfRemittance"
        Me.cboBNatureOfRemittance.Size = New System.Drawing.Size(140, 25)
        Me.cboBNatureOfRemittance.TabIndex = 747
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(3, 884)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(392, 20)
        Me.Label105.TabIndex = 751
        Me.Label105.Text = "Nature of remittance as per agreement/ document *"
        '
        'txtBBSRCode
        '
        Me.txtBBSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBBSRCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBBSRCode.Location = New System.Drawing.Point(392, 854)
        Me.txtBBSRCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBBSRCode.Name = "txtBBSRCode"
        Me.txtBBSRCode.Size = New System.Drawing.Size(183, 25)
        Me.txtBBSRCode.TabIndex = 743
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.Location = New System.Drawing.Point(3, 857)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(293, 20)
        Me.Label99.TabIndex = 745
        Me.Label99.Text = "BSR Code of the bank branch (7 digit)"
        '
        'mskBRemittanceDate
        '
        Me.mskBRemittanceDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskBRemittanceDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskBRemittanceDate.Location = New System.Drawing.Point(896, 850)
        Me.mskBRemittanceDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskBRemittanceDate.Mask = "##/##/####"
        Me.mskBRemittanceDate.Name = "mskBRemittanceDate"
        Me.mskBRemittanceDate.Size = New System.Drawing.Size(170, 25)
        Me.mskBRemittanceDate.TabIndex = 744
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(584, 855)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(220, 20)
        Me.Label100.TabIndex = 746
        Me.Label100.Text = "Proposed date of remittance"
        '
        'txtBRemittanceBranchOfBank
        '
        Me.txtBRemittanceBranchOfBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceBranchOfBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceBranchOfBank.Location = New System.Drawing.Point(213, 827)
        Me.txtBRemittanceBranchOfBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceBranchOfBank.Name = "txtBRemittanceBranchOfBank"
        Me.txtBRemittanceBranchOfBank.Size = New System.Drawing.Size(362, 25)
        Me.txtBRemittanceBranchOfBank.TabIndex = 741
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(3, 828)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(161, 20)
        Me.Label98.TabIndex = 742
        Me.Label98.Text = "Branch of the bank *"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(585, 801)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(168, 20)
        Me.Label96.TabIndex = 740
        Me.Label96.Text = "In case of other Bank"
        '
        'cboBRemittanceNameOfBank
        '
        Me.cboBRemittanceNameOfBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemittanceNameOfBank.DropDownWidth = 500
        Me.cboBRemittanceNameOfBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboBRemittanceNameOfBank.FormattingEnabled = True
        Me.cboBRemittanceNameOfBank.Items.AddRange(New Object() {"Abhyudaya Cooperative Bank", "Abu Dhabi Commercial Bank", "Ahmedabad Mercantile Cooperative Bank", "Akola Janata Commercial Cooperative Bank", "Allahabad Bank", "Almora Urban Co-Operative Bank Ltd", " Andhra Bank", " Andhra Pragathi Grameena Bank", "Apna Sahakari Bank Ltd", "Australia and New Zealand Banking Group Ltd", "Axis Bank", "Bank Internasional Indonesia", "Bank of America", "Bank of Bahrein and Kuwait", "Bank of Baroda", "Bank of Ceylon", "Bank of India", "Bank of Maharashtra", "Bank of Tokyo Mitsubishi Ltd", "Barclays Bank", "Bassein Catholic Co-Op Bank Ltd", "Bharat Cooperative Bank Mumbai Ltd", "Bharatiya Mahila Bank Ltd", "BNP Paribas Bank", "Canara Bank", "Capital Local Area Bank Ltd", "Catholic Syrian Bank", "Central Bank of India", "Chinatrust Commercial Bank", "CITI Bank", "Citizen Credit Cooperative Bank", "City Union Bank Ltd", "Commonwealth Bank of Australia", "Corporation Bank", "Credit Agricole Corporate and Investment Bank", "Credit Suisse AG", "DBS Bank Ltd", "DCB Bank Ltd", "Dena Bank", "Deposit Insurance and Credit Guarantee Corporation", "Deutsche Bank", "Dhanlaxmi Bank Ltd", "DICGC", "Doha Bank QSC", "Dombivli Nagari Sahakari Bank Ltd", "Export Import Bank of India", "Federal Bank Ltd", "Firstrand Bank Ltd", "G P Parsik Bank", "Gurgaon Gramin Bank Ltd", "HDFC Bank Ltd", "HSBX", "HSBC Bank Oman Saog", "ICICI Bank Ltd", "IDBI Ltd", "Indian Bank", "Indian Overseas Bank", "Indusind Bank Ltd", "Industrial and Commercial Bank of China Ltd", "ING Vysya Bank Ltd", "Jalgaon Janata Sahkari Bank Ltd", "Janakalyan Sahkari Bank Ltd", "Janaseva Sahakari Bank (Borivli) Ltd", "Janaseva Sahakari Bank Ltd", "Janata Sahakari Bank Ltd (Pune)", "Jankalyan Sahakari Bank Ltd", "JP Morgan Chase Bank NA", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd", "Kalupur Commercial Cooperative Bank", "Kapol Cooperative Bank", "Karnataka Bank Ltd", "Karnataka Vikas Grameena Bank", "Karur Vysya Bank", "Kerala Gramin Bank", "Kotak Mahindra Bank", "Laxmi Vilas Bank", "Mahanagar Cooperative Bank Ltd", "Maharashtra State Cooperative Bank", "Mashreq Bank", "Mizuho Corporation Bank Ltd", "Nagar Urban Co-Operative Bank", "Nagpur Nagrik Sahakari Bank Ltd", "National Australia Bank", "New India Cooperative Bank Ltd", "NKGSB Cooperative Bank Ltd", "North Malabar Sahakari Bank Ltd", "Oman International Bank", "Oriental Bank of Commerce", "Pragathi Krishna Gramin Bank", "Prathama Bank", "Prime Co-Operative Bank Ltd", "Punjab and Maharashtra Cooperative Bank Ltd", "Punjab and Sind Bank", "Punjab National Bank", "Rabobank International", "Rajgurunagar Sahakari Bank Ltd", "Rajkot Nagarik Sahakari Bank Ltd", "Ratnakar Bank Ltd", "Reserve Bank of India", "Sahebrao Deshmukh Co-Op. Bank Ltd", "SBER Bank", "Shikshak Sahakari Bank Ltd", "Shinhan Bank", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd", "Societe Generale", "Solapur Janata Sahkari Bank Ltd", "South Indian Bank", "Standard Chartered Bank", "State Bank of Bikaner and Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mauritius Ltd", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Sumitomo Mitsui Banking Corporation", "Sutex Cooperative Bank Ltd", "Syndicate Bank", "Tamil Nadu Mercantile Bank", "The A.P. Mahesh Co-Op Urban Bank Ltd", "The Akola District Central Co-Operative Bank", "The Andhra Pradesh State Coop Bank Ltd", "The Bank of Nova Scotia", "The Cosmos Cooperative Bank Ltd", "The Delhi State Cooperative Bank Ltd", "The Gadchiroli District Central Cooperative Bank Ltd", "The Greater Bombay Co-operative Bank Ltd", "The Gujarat Peoples Co-Op Bank", "The Jalgaon Peoples Co-Op Bank", "The Jammu and Kashmir Bank", "The Kalyan Janata Sahakari Bank Ltd", "The Kangra Central Cooperative Bank Ltd", "The Kangra Cooperative Bank Ltd", "The Karad Urban Co-op Bank Ltd", "The Karnataka State Apex Cooperative Bank Ltd", "The Kurmanchal Nagar Sahkari Bank Ltd", "The Mehsana Urban Cooperative Bank Ltd", "The Mumbai District Central Co-Op Bank Ltd", "The Muncipal Co Operative Bank Ltd, Mumbai", "The Nainital Bank Ltd", "The Nasik Merchants Co-Op Bank Ltd", "The Rajasthan State Cooperative Bank Ltd", "The Royal Bank of Scotland N.V.", "The Saraswat Cooperative Bank Ltd", "The Seva Vikas Co-Operative Bank Ltd", "The Shamrao Vithal Cooperative Bank Ltd", "The Surat District Co Operative Bank Ltd", "The Surat Peoples Co-Op Bank Ltd", "The Tamilnadu State Apex Cooperative Bank", "The Thane Bharat Sahakari Bank Ltd", "The Thane District Central Co-Op Bank Ltd", "The Varachha Co-Op. Bank Ltd", "The Vishweshwar Sahakari Bank Ltd", "The West Bengal State Cooperative Bank Ltd", "The Zeroastrian Cooperative Bank Limited", "TJSB Sahakari Bank Ltd", "Tumkur Grain Merchant Cooperative Bank Ltd", "UCO Bank", "Union Bank of India", "United Bank of India", "United Overseas Bank", "Vasai Vikas Sahakari Bank Ltd", "Vijaya Bank", "Westpac Banking Corporation", "Woori Bank", "Yes Bank Ltd", "Zila Sahkari Bank Ltd Ghaziabad", "The HASTI Co-Operative Bank Ltd", "Bandhan Bank Limited", "IDFC Bank Limited", "Industrial Bank of Korea", "National Bank of Abu Dhabi PJSC", "Surat National Cooperative Bank Limited", "Other Bank"})
        Me.cboBRemittanceNameOfBank.Location = New System.Drawing.Point(213, 796)
        Me.cboBRemittanceNameOfBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemittanceNameOfBank.Name = "cboBRemittanceNameOfBank"
        Me.cboBRemittanceNameOfBank.Size = New System.Drawing.Size(361, 25)
        Me.cboBRemittanceNameOfBank.TabIndex = 737
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(3, 802)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(151, 20)
        Me.Label97.TabIndex = 739
        Me.Label97.Text = "Name of the bank *"
        '
        'txtBRemittanceOtherBank
        '
        Me.txtBRemittanceOtherBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceOtherBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceOtherBank.Location = New System.Drawing.Point(896, 796)
        Me.txtBRemittanceOtherBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceOtherBank.Name = "txtBRemittanceOtherBank"
        Me.txtBRemittanceOtherBank.ReadOnly = True
        Me.txtBRemittanceOtherBank.Size = New System.Drawing.Size(359, 25)
        Me.txtBRemittanceOtherBank.TabIndex = 738
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.Location = New System.Drawing.Point(3, 769)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(128, 20)
        Me.Label93.TabIndex = 734
        Me.Label93.Text = "Amount payable"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.Location = New System.Drawing.Point(185, 769)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(159, 20)
        Me.Label94.TabIndex = 735
        Me.Label94.Text = "In foreign currency *"
        '
        'txtBRemittanceAmountPayableForeign
        '
        Me.txtBRemittanceAmountPayableForeign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceAmountPayableForeign.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceAmountPayableForeign.Location = New System.Drawing.Point(392, 768)
        Me.txtBRemittanceAmountPayableForeign.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceAmountPayableForeign.Name = "txtBRemittanceAmountPayableForeign"
        Me.txtBRemittanceAmountPayableForeign.Size = New System.Drawing.Size(183, 25)
        Me.txtBRemittanceAmountPayableForeign.TabIndex = 732
        Me.txtBRemittanceAmountPayableForeign.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(587, 769)
        Me.Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(112, 20)
        Me.Label95.TabIndex = 736
        Me.Label95.Text = "In Indian Rs. *"
        '
        'txtBRemittanceAmountPayableINR
        '
        Me.txtBRemittanceAmountPayableINR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceAmountPayableINR.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceAmountPayableINR.Location = New System.Drawing.Point(896, 767)
        Me.txtBRemittanceAmountPayableINR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceAmountPayableINR.Name = "txtBRemittanceAmountPayableINR"
        Me.txtBRemittanceAmountPayableINR.Size = New System.Drawing.Size(359, 25)
        Me.txtBRemittanceAmountPayableINR.TabIndex = 733
        Me.txtBRemittanceAmountPayableINR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(584, 741)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(205, 20)
        Me.Label89.TabIndex = 731
        Me.Label89.Text = "In Case of Other Currency"
        '
        'cboBRemittanceCurrency
        '
        Me.cboBRemittanceCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemittanceCurrency.DropDownWidth = 500
        Me.cboBRemittanceCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboBRemittanceCurrency.FormattingEnabled = True
        Me.cboBRemittanceCurrency.Items.AddRange(New Object() {"AFGAHANI", "ALBANIAN LEK", "ALGERIAN DINAR", " AndORAN PESTA", "ANGOLAN NEW KWANZA", "ARGEBTINE PESOS", "ARMENIAN DRAM", "ARUBAN GUILDER", "AUSTRALIAN DOLLAR", "AUSTRIAN SCHILLING", "AZERBAIJAN MANAT", "BAHAMIAN DOLLAR", "BAHRAINI DINAR", "BANGLADESH TAKA", "BARBADOS DOLLAR", "BELARUSSIAN RUBLE", "BELGIAN FRANC", "BELIZE DOLLAR", "BERMUDIAN DOLLAR", "BHUTAN NGULTRUM", "BOLIVIAN BOLIVIANO", "BOTSWANA PULA", "BRAZILIAN REAL", "BRUNEI DOLLAR", "BULGARIAN LEV", "BURUNDI FRANC", "CBMBODIAN REIL", "CBNDIAN DOLLAR", "CBPE VERDE ESCUDO", "CBYMAN ISLANDS DOLLAR", "CFP FRANCS", "CHILEAN PESO", "COLOMBIAN PESO", "COMOROS FRANC", "COSTA RICBN COLON", "CROATIA KUNA", "CUBAN PESO", "CYPRUS POUND", "DANISH KRONE", "DEUTSCH MARK", "DJIBOUTI FRANC", "DOBRA", "DOMINICBN PESO", "EAST CBRRIBEAN DOLLAR", "ECUADOR SUCRE", "EGYPTIAN POUND", "EL SALVADOR COLON", "ESTONIAN KROON", "ETHOPIAN BIRR", "EURO", "FALKLAND ISLANDSPOUND", "FIJI DOLLAR", "FINISH MARKKA", "FRENCH FRANC", "GAMBIAN DALASI", "GEORGIAN LARI", "GHANA CEDI", "GIBRALTAR POUND", "GREEN DRACHMA", "GUATEMALA QUETZAL", "GUINEA FRANC", "GUINEA-BISSAU PESO", "GUYANA DOLLAR", "HAITI GOURDE", "HONDURAS LEMPIRA", "HONGKONG DOLLAR", "HRYVNIA", "HUNGARIAN FORINT", "ICELAND KRONA", "INDIAN RUPEE", "INDONESIAN RUPIAH", "IRANIAN RIAL", "IRAQI DINAR", "IRISH POUNDS", "ISRAELI SHEKEL", "ITALIAN LIRA", "JAMAICBN DOLLAR", "JAPANESE YEN", "JORDANIAN DINAR", "KAZAKSTAN TENGE", "KENYAN SHILLING", "KINA", "KORUNA", "KUWAITI DINAR", "KWACHA", "KYAT", "KYRGYZSTAN SOM", "LAOS KIP", "LATVIAN LAT", "LEBANESE POUND", "LEONE", "LESOTHO LOTI", "LIBERIAN DOLLAR", "LIBYAN DINAR", "LILANGENI", "LITHUANIAN LITAS", "LUXEMBOURG FRANCS", "MACBU PATACB", "MACEDONIAN DENAR", "MALAGASSY FRANC", "MALAWIAN KWACHA", "MALAYSIAN RINGGIT", "MALTESE LIRA", "MAURITANIAN OUGUIYA", "MAURITIUS RUPEE", "MEXICBN PESO", "MOLDOVAN LEU", "MONGOLIAN TUGRIK", "MORACCBN DIRHAM", "MOZAMBIQUE METICBL", "NAMIBIA DOLLAR", "NEPALESE RUPEE", "NETHERLAND ANTILLIAN GUILDER", "NETHERLANDS GUILDER", "NEW DINAR", "NEW TAIWAN DOLLAR", "NEW ZEALAND DOLLAR", "NICBRAGUAN CORDOBA ORO", "NIGERIAN NAIRA", "NORTH KOREAN WON", "NORWEGIAN KRONES", "PAKISTANI RUPEE", "PANAMAN BALBOA", "PARAGUAY GUARANI", "PARANGA", "PERUVIAN NUEVO SOL", "PESO", "PHILLIPINES PESOS", "POLISH ZLOTY", "PORTUGUESE ESCUDO", "POUND STERLING", "QATARI RIAL", "RAND", "RIAL OMANIS", "ROMANIAN LEU", "ROUBLE", "RWANDA FRANC", "SAUDI RIYAL", "SEYCHELLES RUPEE", "SINGAPORE DOLLAR", "SLOVAKI KORUNA", "SLOVENIAN TOLAR", "SOLOMAN ISLANDS DOLLAR", "SOMALI SHILLING", "SOUTH KOREAN WON", "SPANISH PESETA", ">SRI LANKA RUPEE", "ST. HELENA POUND", "SUDANESE DINAR", "SURINAME GUILDER", "SWEDISH KRONA", "SWISS FRANC", "SYRIAN POUND", "TAJIK ROUBLE", "TALA", "TANZANIAN SCHILLING", "THAI BAHTS", "TIMOR ESCUDO", "TRINIDAD & TOBAGO DOLLAR", "TURKEMENI MANAT", "TURKISH LIRA", "TURNISIAN DINAR", "UAE DIRHAM", "UGANDA SHILLING", "US DOLLAR", "UZBEKISTAN SUM", "VATU", "VENEZUELAN BOLIVAR", "VIETNAM DONG", "YEMENI RIAL", "YUAN RENMINBI", "ZAIRE", "ZIMBABWE DOLLAR", "CFA FRANC", "OTHERS"})
        Me.cboBRemittanceCurrency.Location = New System.Drawing.Point(392, 738)
        Me.cboBRemittanceCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemittanceCurrency.Name = "cboBRemittanceCurrency"
        Me.cboBRemittanceCurrency.Size = New System.Drawing.Size(181, 25)
        Me.cboBRemittanceCurrency.TabIndex = 726
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(584, 711)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(210, 20)
        Me.Label90.TabIndex = 730
        Me.Label90.Text = "In case of Country is Other"
        '
        'txtBRemittanceOtherCountry
        '
        Me.txtBRemittanceOtherCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceOtherCountry.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceOtherCountry.Location = New System.Drawing.Point(896, 709)
        Me.txtBRemittanceOtherCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceOtherCountry.Name = "txtBRemittanceOtherCountry"
        Me.txtBRemittanceOtherCountry.ReadOnly = True
        Me.txtBRemittanceOtherCountry.Size = New System.Drawing.Size(359, 25)
        Me.txtBRemittanceOtherCountry.TabIndex = 725
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.Location = New System.Drawing.Point(3, 713)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(287, 20)
        Me.Label91.TabIndex = 728
        Me.Label91.Text = "Country to which remittance is made "
        '
        'cboBRemittanceCountry
        '
        Me.cboBRemittanceCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemittanceCountry.DropDownWidth = 500
        Me.cboBRemittanceCountry.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRemittanceCountry.FormattingEnabled = True
        Me.cboBRemittanceCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboBRemittanceCountry.Location = New System.Drawing.Point(392, 709)
        Me.cboBRemittanceCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemittanceCountry.MaxDropDownItems = 20
        Me.cboBRemittanceCountry.Name = "cboBRemittanceCountry"
        Me.cboBRemittanceCountry.Size = New System.Drawing.Size(183, 25)
        Me.cboBRemittanceCountry.TabIndex = 724
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(3, 741)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(87, 20)
        Me.Label92.TabIndex = 729
        Me.Label92.Text = "Currency: "
        '
        'txtBRemittanceOtherCurrency
        '
        Me.txtBRemittanceOtherCurrency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRemittanceOtherCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRemittanceOtherCurrency.Location = New System.Drawing.Point(896, 738)
        Me.txtBRemittanceOtherCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRemittanceOtherCurrency.Name = "txtBRemittanceOtherCurrency"
        Me.txtBRemittanceOtherCurrency.ReadOnly = True
        Me.txtBRemittanceOtherCurrency.Size = New System.Drawing.Size(359, 25)
        Me.txtBRemittanceOtherCurrency.TabIndex = 727
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label88.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(0, 686)
        Me.Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(1298, 19)
        Me.Label88.TabIndex = 723
        Me.Label88.Text = "Remittance"
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label86.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(0, 665)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(1298, 19)
        Me.Label86.TabIndex = 722
        Me.Label86.Text = "Section-B - Particulars of Remittance and TDS"
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(1, 1055)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(1298, 19)
        Me.Label85.TabIndex = 721
        Me.Label85.Text = "Verification"
        '
        'txtBAOOrderCertNo
        '
        Me.txtBAOOrderCertNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBAOOrderCertNo.Location = New System.Drawing.Point(559, 635)
        Me.txtBAOOrderCertNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBAOOrderCertNo.Name = "txtBAOOrderCertNo"
        Me.txtBAOOrderCertNo.Size = New System.Drawing.Size(566, 22)
        Me.txtBAOOrderCertNo.TabIndex = 720
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(7, 638)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(197, 20)
        Me.Label84.TabIndex = 719
        Me.Label84.Text = "Order/ certificate number"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(5, 610)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(187, 20)
        Me.Label83.TabIndex = 718
        Me.Label83.Text = "Date of order/certificate"
        '
        'mskBAOOrderDateOfCertificate
        '
        Me.mskBAOOrderDateOfCertificate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskBAOOrderDateOfCertificate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskBAOOrderDateOfCertificate.Location = New System.Drawing.Point(559, 608)
        Me.mskBAOOrderDateOfCertificate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskBAOOrderDateOfCertificate.Mask = "##/##/####"
        Me.mskBAOOrderDateOfCertificate.Name = "mskBAOOrderDateOfCertificate"
        Me.mskBAOOrderDateOfCertificate.Size = New System.Drawing.Size(150, 25)
        Me.mskBAOOrderDateOfCertificate.TabIndex = 717
        '
        'txtBAOOrderAODesignation
        '
        Me.txtBAOOrderAODesignation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBAOOrderAODesignation.Location = New System.Drawing.Point(559, 582)
        Me.txtBAOOrderAODesignation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBAOOrderAODesignation.Name = "txtBAOOrderAODesignation"
        Me.txtBAOOrderAODesignation.Size = New System.Drawing.Size(566, 22)
        Me.txtBAOOrderAODesignation.TabIndex = 557
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(5, 585)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(529, 20)
        Me.Label82.TabIndex = 556
        Me.Label82.Text = "Designation of the Assessing Officer who issued the order/certificate "
        '
        'txtBAOOrderAOName
        '
        Me.txtBAOOrderAOName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBAOOrderAOName.Location = New System.Drawing.Point(559, 556)
        Me.txtBAOOrderAOName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBAOOrderAOName.Name = "txtBAOOrderAOName"
        Me.txtBAOOrderAOName.Size = New System.Drawing.Size(566, 22)
        Me.txtBAOOrderAOName.TabIndex = 555
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(5, 559)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(484, 20)
        Me.Label81.TabIndex = 554
        Me.Label81.Text = "Name of the Assessing Officer who issued the order/certificate "
        '
        'cboBAOOrderSection
        '
        Me.cboBAOOrderSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBAOOrderSection.FormattingEnabled = True
        Me.cboBAOOrderSection.Items.AddRange(New Object() {"195(2)", "195(3)", "197"})
        Me.cboBAOOrderSection.Location = New System.Drawing.Point(559, 528)
        Me.cboBAOOrderSection.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBAOOrderSection.Name = "cboBAOOrderSection"
        Me.cboBAOOrderSection.Size = New System.Drawing.Size(149, 24)
        Me.cboBAOOrderSection.TabIndex = 553
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(5, 529)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(429, 20)
        Me.Label80.TabIndex = 552
        Me.Label80.Text = "Section under which order/certificate has been obtained "
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label71.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(1, 507)
        Me.Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(1298, 19)
        Me.Label71.TabIndex = 551
        Me.Label71.Text = "A. O. Order"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(871, 398)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(72, 20)
        Me.Label65.TabIndex = 550
        Me.Label65.Text = "Zip code"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(871, 341)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(107, 20)
        Me.Label66.TabIndex = 549
        Me.Label66.Text = "Area/Locality"
        '
        'txtBRecipientEmail
        '
        Me.txtBRecipientEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientEmail.Location = New System.Drawing.Point(8, 478)
        Me.txtBRecipientEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientEmail.Name = "txtBRecipientEmail"
        Me.txtBRecipientEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtBRecipientEmail.TabIndex = 537
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(5, 454)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(118, 20)
        Me.Label67.TabIndex = 548
        Me.Label67.Text = "Email Address"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(285, 454)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(86, 20)
        Me.Label68.TabIndex = 547
        Me.Label68.Text = "Phone No."
        '
        'txtBRecipientPhone
        '
        Me.txtBRecipientPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientPhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientPhone.Location = New System.Drawing.Point(288, 478)
        Me.txtBRecipientPhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientPhone.Name = "txtBRecipientPhone"
        Me.txtBRecipientPhone.Size = New System.Drawing.Size(293, 26)
        Me.txtBRecipientPhone.TabIndex = 538
        '
        'cboBRecipientCountry
        '
        Me.cboBRecipientCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRecipientCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRecipientCountry.FormattingEnabled = True
        Me.cboBRecipientCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboBRecipientCountry.Location = New System.Drawing.Point(593, 421)
        Me.cboBRecipientCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRecipientCountry.Name = "cboBRecipientCountry"
        Me.cboBRecipientCountry.Size = New System.Drawing.Size(265, 27)
        Me.cboBRecipientCountry.TabIndex = 535
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(285, 398)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(48, 20)
        Me.Label72.TabIndex = 545
        Me.Label72.Text = "State"
        '
        'txtBRecipientCity
        '
        Me.txtBRecipientCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientCity.Location = New System.Drawing.Point(8, 422)
        Me.txtBRecipientCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientCity.Name = "txtBRecipientCity"
        Me.txtBRecipientCity.Size = New System.Drawing.Size(274, 26)
        Me.txtBRecipientCity.TabIndex = 533
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(4, 398)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(143, 20)
        Me.Label73.TabIndex = 544
        Me.Label73.Text = "Town/City/District"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(587, 343)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(192, 20)
        Me.Label74.TabIndex = 543
        Me.Label74.Text = " Road/Street/Post Office"
        '
        'txtBRecipientRoad
        '
        Me.txtBRecipientRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientRoad.Location = New System.Drawing.Point(593, 367)
        Me.txtBRecipientRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientRoad.Name = "txtBRecipientRoad"
        Me.txtBRecipientRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtBRecipientRoad.TabIndex = 531
        '
        'txtBRecipientArea
        '
        Me.txtBRecipientArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientArea.Location = New System.Drawing.Point(873, 367)
        Me.txtBRecipientArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientArea.Name = "txtBRecipientArea"
        Me.txtBRecipientArea.Size = New System.Drawing.Size(253, 26)
        Me.txtBRecipientArea.TabIndex = 532
        '
        'cboBRecipientState
        '
        Me.cboBRecipientState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRecipientState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRecipientState.FormattingEnabled = True
        Me.cboBRecipientState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboBRecipientState.Location = New System.Drawing.Point(288, 422)
        Me.cboBRecipientState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRecipientState.Name = "cboBRecipientState"
        Me.cboBRecipientState.Size = New System.Drawing.Size(292, 27)
        Me.cboBRecipientState.TabIndex = 534
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(591, 398)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(67, 20)
        Me.Label75.TabIndex = 542
        Me.Label75.Text = "Country"
        '
        'txtBRecipientPremises
        '
        Me.txtBRecipientPremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientPremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientPremises.Location = New System.Drawing.Point(288, 367)
        Me.txtBRecipientPremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientPremises.Name = "txtBRecipientPremises"
        Me.txtBRecipientPremises.Size = New System.Drawing.Size(293, 26)
        Me.txtBRecipientPremises.TabIndex = 530
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(284, 343)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(278, 20)
        Me.Label76.TabIndex = 541
        Me.Label76.Text = "Name of Premises /Building/ Village"
        '
        'txtBRecipientZipCode
        '
        Me.txtBRecipientZipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientZipCode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientZipCode.Location = New System.Drawing.Point(873, 421)
        Me.txtBRecipientZipCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientZipCode.Name = "txtBRecipientZipCode"
        Me.txtBRecipientZipCode.Size = New System.Drawing.Size(253, 26)
        Me.txtBRecipientZipCode.TabIndex = 536
        '
        'txtBRecipientFlat
        '
        Me.txtBRecipientFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBRecipientFlat.Location = New System.Drawing.Point(8, 367)
        Me.txtBRecipientFlat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientFlat.Name = "txtBRecipientFlat"
        Me.txtBRecipientFlat.Size = New System.Drawing.Size(274, 26)
        Me.txtBRecipientFlat.TabIndex = 529
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(4, 343)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(156, 20)
        Me.Label77.TabIndex = 540
        Me.Label77.Text = "Flat/Door/Block No."
        '
        'txtBRecipientPAN
        '
        Me.txtBRecipientPAN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientPAN.Location = New System.Drawing.Point(593, 313)
        Me.txtBRecipientPAN.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientPAN.Name = "txtBRecipientPAN"
        Me.txtBRecipientPAN.Size = New System.Drawing.Size(259, 22)
        Me.txtBRecipientPAN.TabIndex = 526
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(589, 289)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(330, 20)
        Me.Label78.TabIndex = 528
        Me.Label78.Text = "PAN of recipient of remittance (if available)"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(7, 289)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(244, 20)
        Me.Label79.TabIndex = 527
        Me.Label79.Text = "Name of recipient of remittance"
        '
        'txtBRecipientName
        '
        Me.txtBRecipientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBRecipientName.Location = New System.Drawing.Point(8, 313)
        Me.txtBRecipientName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBRecipientName.Name = "txtBRecipientName"
        Me.txtBRecipientName.Size = New System.Drawing.Size(577, 22)
        Me.txtBRecipientName.TabIndex = 525
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(1, 266)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(1298, 19)
        Me.Label64.TabIndex = 524
        Me.Label64.Text = resources.GetString("Label64.Text")
        '
        'cboBRemitterResStatus
        '
        Me.cboBRemitterResStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBRemitterResStatus.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBRemitterResStatus.FormattingEnabled = True
        Me.cboBRemitterResStatus.Items.AddRange(New Object() {"Select", "Domestic company", "Foreign company", "Resident", "Non-resident"})
        Me.cboBRemitterResStatus.Location = New System.Drawing.Point(872, 238)
        Me.cboBRemitterResStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBRemitterResStatus.Name = "cboBRemitterResStatus"
        Me.cboBRemitterResStatus.Size = New System.Drawing.Size(252, 27)
        Me.cboBRemitterResStatus.TabIndex = 523
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(869, 213)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(145, 20)
        Me.Label49.TabIndex = 522
        Me.Label49.Text = "Residential Status"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(869, 158)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 20)
        Me.Label50.TabIndex = 521
        Me.Label50.Text = "Pin code"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(591, 158)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(67, 20)
        Me.Label51.TabIndex = 520
        Me.Label51.Text = "Country"
        '
        'btnFillB1
        '
        Me.btnFillB1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFillB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFillB1.Location = New System.Drawing.Point(287, 44)
        Me.btnFillB1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnFillB1.Name = "btnFillB1"
        Me.btnFillB1.Size = New System.Drawing.Size(265, 30)
        Me.btnFillB1.TabIndex = 519
        Me.btnFillB1.Text = "Fill From Assessee Index"
        Me.btnFillB1.UseVisualStyleBackColor = True
    End Sub

End Class
