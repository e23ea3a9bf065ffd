Partial Class frmForm15CANew
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()

        Me.txtDVerSonDaughter.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDVerSonDaughter.Location = New System.Drawing.Point(804, 848)
        Me.txtDVerSonDaughter.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDVerSonDaughter.Name = "txtDVerSonDaughter"
        Me.txtDVerSonDaughter.Size = New System.Drawing.Size(346, 25)
        Me.txtDVerSonDaughter.TabIndex = 786
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.Location = New System.Drawing.Point(463, 852)
        Me.Label320.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(333, 20)
        Me.Label320.TabIndex = 785
        Me.Label320.Text = "(full name in block letters), son/daughter of "
        '
        'txtDVerName
        '
        Me.txtDVerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDVerName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDVerName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDVerName.Location = New System.Drawing.Point(109, 848)
        Me.txtDVerName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDVerName.Name = "txtDVerName"
        Me.txtDVerName.Size = New System.Drawing.Size(349, 25)
        Me.txtDVerName.TabIndex = 784
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.Location = New System.Drawing.Point(67, 852)
        Me.Label319.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(19, 20)
        Me.Label319.TabIndex = 783
        Me.Label319.Text = "*,"
        '
        'cboDIWe1
        '
        Me.cboDIWe1.FormattingEnabled = True
        Me.cboDIWe1.Items.AddRange(New Object() {"I", "We"})
        Me.cboDIWe1.Location = New System.Drawing.Point(7, 848)
        Me.cboDIWe1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDIWe1.Name = "cboDIWe1"
        Me.cboDIWe1.Size = New System.Drawing.Size(57, 24)
        Me.cboDIWe1.TabIndex = 782
        '
        'Label318
        '
        Me.Label318.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.Location = New System.Drawing.Point(5, 775)
        Me.Label318.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(1252, 47)
        Me.Label318.TabIndex = 781
        Me.Label318.Text = "2. I certify that I have reason to believe that the remittance as above is not ch" & _
            "argeable under the provision of Income-tax Act 1961 and is not liable for deducti" & _
            "on of tax at source. "
        '
        'Label317
        '
        Me.Label317.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label317.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label317.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label317.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.Location = New System.Drawing.Point(1, 826)
        Me.Label317.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(1298, 19)
        Me.Label317.TabIndex = 780
        Me.Label317.Text = "Verification"
        '
        'cboDRemittanceRBICode
        '
        Me.cboDRemittanceRBICode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemittanceRBICode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboDRemittanceRBICode.FormattingEnabled = True
        Me.cboDRemittanceRBICode.Location = New System.Drawing.Point(109, 738)
        Me.cboDRemittanceRBICode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemittanceRBICode.Name = "cboDRemittanceRBICode"
        Me.cboDRemittanceRBICode.Size = New System.Drawing.Size(1147, 25)
        Me.cboDRemittanceRBICode.TabIndex = 774
        '
        'Label304
        '
        Me.Label304.AutoSize = True
        Me.Label304.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label304.Location = New System.Drawing.Point(4, 742)
        Me.Label304.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(92, 20)
        Me.Label304.TabIndex = 779
        Me.Label304.Text = "RBI Code *"
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.Location = New System.Drawing.Point(724, 710)
        Me.Label305.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(87, 20)
        Me.Label305.TabIndex = 778
        Me.Label305.Text = "Category *"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.Location = New System.Drawing.Point(4, 710)
        Me.Label306.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(399, 20)
        Me.Label306.TabIndex = 777
        Me.Label306.Text = "Please furnish the relevant purpose code as per RBI"
        '
        'txtDRemittanceOtherNature
        '
        Me.txtDRemittanceOtherNature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceOtherNature.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceOtherNature.Location = New System.Drawing.Point(897, 677)
        Me.txtDRemittanceOtherNature.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceOtherNature.Name = "txtDRemittanceOtherNature"
        Me.txtDRemittanceOtherNature.ReadOnly = True
        Me.txtDRemittanceOtherNature.Size = New System.Drawing.Size(359, 25)
        Me.txtDRemittanceOtherNature.TabIndex = 772
        '
        'cboDRemittanceCategory
        '
        Me.cboDRemittanceCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemittanceCategory.DropDownWidth = 500
        Me.cboDRemittanceCategory.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboDRemittanceCategory.FormattingEnabled = True
        Me.cboDRemittanceCategory.Items.AddRange(New Object() {"Capital Account|RB-0.1", "Foreign Direct Investments|RB-0.2", "Foreign Portfolio Investment|RB-0.3", "External Commercial Borrowings|RB-0.4", "Short term Loans|RB-0.5", "Banking Capital|RB-0.6", "Financial Derivatives and Others|RB-0.7", "External Assistance|RB-0.8", "Imports|RB-1.1", "Transport|RB-2.1", "Travel|RB-3.1", "Construction Services|RB-5.1", "Insurance and Pension Services|RB-6.1", "Financial Services|RB-7.1", "Telecommunication, Computer – Information  Services|RB-8.1", "Charges for the use of intellectual property n.i.e|RB-9.1", "Other Business Services|RB-10.1", "Personal, Cultural – Recreational services|RB-11.1", "Govt. not included elsewhere (G.n.i.e.)|RB-12.1", "Secondary Income|RB-13.1", "Primary Income|RB-14.1", "Others|RB-15.1", "Maintenance and repair services n.i.e|RB-16.1", "Manufacturing services (goods for processing)|RB-17.1"})
        Me.cboDRemittanceCategory.Location = New System.Drawing.Point(897, 706)
        Me.cboDRemittanceCategory.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemittanceCategory.Name = "cboDRemittanceCategory"
        Me.cboDRemittanceCategory.Size = New System.Drawing.Size(359, 25)
        Me.cboDRemittanceCategory.TabIndex = 773
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label307.Location = New System.Drawing.Point(585, 679)
        Me.Label307.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(193, 20)
        Me.Label307.TabIndex = 776
        Me.Label307.Text = "On case of Other Nature"
        '
        'cboDRemittanceNatureOfRemittance
        '
        Me.cboDRemittanceNatureOfRemittance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemittanceNatureOfRemittance.DropDownWidth = 600
        Me.cboDRemittanceNatureOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboDRemittanceNatureOfRemittance.FormattingEnabled = True
        Me.cboDRemittanceNatureOfRemittance.Items.AddRange(New Object() {"ADVERTISEMENT FEE-16.1", "AMC CHARGES-16.2", "ARCHITECTURAL SERVICES-16.3", "BANDWIDTH CHARGES-16.4", "BROKEREAGE CHARGES-16.5", "BUSINESS INCOME OTHER THAN THAT COVERED BY CATEGORIES ABOVE-16.6", "CARGO HANDLING SERVICES INSPECTION and LOGISTICS SERVICES-16.7", "CELLULAR ROAMING CHARGES-16.8", "CHARTER HIRE CHARGES (SHIPPING)-16.9", "CLEARING and FORWARDING CHARGES-16.10", "COMMISSION-16.11", "COMMUNICATION CHARGES-16.12", "CONSULTING SERVICES-16.13", "DESIGNING FEE-16.14", "DIRECTORS FEES-16.15", "DIVIDEND-16.16", "DRILLING-16.17", "ENGINEERING SERVICES-16.18", "EQUIPMENT RENTAL CHARGES-16.19", "FABRICATION SERVICES-16.20", "FEES FOR TECHNICAL SERVICES/ FEES FOR INCLUDED SERVICES-16.21", "FREIGHT CHARGES-16.22", "INCOME FROM IMMOVEABLE PROPERTY-16.23", "INCOME FROM SHIPPING, INLAND WATERWAYS OR AIR TRANSPORT-16.24", "INSTALLATION and COMMISSIONING SERVICES-16.25", "INSURANCE COMMISSIONS-16.26", "INTEREST PAYMENT-16.27", "INVESTMENT INCOME-16.28", "LEASE PAYMENT-16.29", "LICENSING FEE-16.30", "LONG TERM CAPITAL GAINS-16.31", "MEMBERSHIP FEE-16.32", "MOBILESTATION CHARGES-16.33", "PAYMENTS FOR SOFTWARE BUNDLED WITH HARDWARE-16.34", "PAYMENTS TO PROFESSORS, TEACHERS OR RESEARCH SCHOLARS-16.35", "PAYMENTS TO SPORTS PERSON and ARTISTS-16.36", "PAYMENTS TO STUDENTS OR BUSINESS APPRENTICE-16.37", "PENSIONS(OTHER THAN THOSE RELATED TO PAST EMPLOYMENT)-16.38", "PROCESSING CHARGES-16.39", "PROFESSIONAL SERVICES-16.40", "PURCHASE OF SOFTWARE-16.41", "RandD CHARGES-16.42", "REGISTRATION CHARGES-16.43", "REIMBURSEMENT OF EXPENSES-16.44", "REPATRIATION OF SURPLUS FUNDS-16.45", "RETAINERSHIP FEES-16.46", "RETENTION FEES-16.47", "ROYALTY-16.48", "SALES AND MARKETING SERVICES-16.49", "SEISMIC DATA PROCESSING-16.50", "SHORT TERM CAPITAL GAINS-16.51", "SOFTWARE LICENCES-16.52", "SPONSORSHIP FEES-16.53", "SUBSCRIPTION FEES-16.54", "SUPERVISION CHARGES-16.55", "SURVEY FEES-16.56", "TELECASTING SERVICES-16.57", "TENDER FEES-16.58", "TESTING CHARGES-16.59", "TRAINING-16.60", "WARRANTY SERVICES-16.61", "WINNING FROM HORSE RACES-16.62", "WINNING FROM LOTTERIES, CROSSWORD PUZZLES, CARD GAMES AND OTHER GAMES OF ANY SORT-16.63", "CONSULAR RECEIPTS-16.64", "OTHER INCOME / OTHER (NOT IN THE NATURE OF INCOME)-16.99"})
        Me.cboDRemittanceNatureOfRemittance.Location = New System.Drawing.Point(436, 679)
        Me.cboDRemittanceNatureOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemittanceNatureOfRemittance.Name = "cboDRemittanceNatureOfRemittance"
        Me.cboDRemittanceNatureOfRemittance.Size = New System.Drawing.Size(140, 25)
        Me.cboDRemittanceNatureOfRemittance.TabIndex = 771
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label308.Location = New System.Drawing.Point(4, 682)
        Me.Label308.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(392, 20)
        Me.Label308.TabIndex = 775
        Me.Label308.Text = "Nature of remittance as per agreement/ document *"
        '
        'txtDRemittanceBSRCode
        '
        Me.txtDRemittanceBSRCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceBSRCode.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceBSRCode.Location = New System.Drawing.Point(393, 652)
        Me.txtDRemittanceBSRCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceBSRCode.Name = "txtDRemittanceBSRCode"
        Me.txtDRemittanceBSRCode.Size = New System.Drawing.Size(183, 25)
        Me.txtDRemittanceBSRCode.TabIndex = 767
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.Location = New System.Drawing.Point(4, 655)
        Me.Label309.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(293, 20)
        Me.Label309.TabIndex = 769
        Me.Label309.Text = "BSR Code of the bank branch (7 digit)"
        '
        'mskDRemittanceProposedDate
        '
        Me.mskDRemittanceProposedDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDRemittanceProposedDate.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDRemittanceProposedDate.Location = New System.Drawing.Point(897, 649)
        Me.mskDRemittanceProposedDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.mskDRemittanceProposedDate.Mask = "##/##/####"
        Me.mskDRemittanceProposedDate.Name = "mskDRemittanceProposedDate"
        Me.mskDRemittanceProposedDate.Size = New System.Drawing.Size(170, 25)
        Me.mskDRemittanceProposedDate.TabIndex = 768
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.Location = New System.Drawing.Point(585, 654)
        Me.Label310.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(220, 20)
        Me.Label310.TabIndex = 770
        Me.Label310.Text = "Proposed date of remittance"
        '
        'txtDRemittanceBankBranch
        '
        Me.txtDRemittanceBankBranch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceBankBranch.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceBankBranch.Location = New System.Drawing.Point(215, 625)
        Me.txtDRemittanceBankBranch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceBankBranch.Name = "txtDRemittanceBankBranch"
        Me.txtDRemittanceBankBranch.Size = New System.Drawing.Size(362, 25)
        Me.txtDRemittanceBankBranch.TabIndex = 765
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.Location = New System.Drawing.Point(4, 626)
        Me.Label311.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(161, 20)
        Me.Label311.TabIndex = 766
        Me.Label311.Text = "Branch of the bank *"
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label312.Location = New System.Drawing.Point(587, 599)
        Me.Label312.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(168, 20)
        Me.Label312.TabIndex = 764
        Me.Label312.Text = "In case of other Bank"
        '
        'cboDRemittanceBankName
        '
        Me.cboDRemittanceBankName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemittanceBankName.DropDownWidth = 500
        Me.cboDRemittanceBankName.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboDRemittanceBankName.FormattingEnabled = True
        Me.cboDRemittanceBankName.Items.AddRange(New Object() {"Abhyudaya Cooperative Bank", "Abu Dhabi Commercial Bank", "Ahmedabad Mercantile Cooperative Bank", "Akola Janata Commercial Cooperative Bank", "Allahabad Bank", "Almora Urban Co-Operative Bank Ltd", " Andhra Bank", " Andhra Pragathi Grameena Bank", "Apna Sahakari Bank Ltd", "Australia and New Zealand Banking Group Ltd", "Axis Bank", "Bank Internasional Indonesia", "Bank of America", "Bank of Bahrein and Kuwait", "Bank of Baroda", "Bank of Ceylon", "Bank of India", "Bank of Maharashtra", "Bank of Tokyo Mitsubishi Ltd", "Barclays Bank", "Bassein Catholic Co-Op Bank Ltd", "Bharat Cooperative Bank Mumbai Ltd", "Bharatiya Mahila Bank Ltd", "BNP Paribas Bank", "Canara Bank", "Capital Local Area Bank Ltd", "Catholic Syrian Bank", "Central Bank of India", "Chinatrust Commercial Bank", "CITI Bank", "Citizen Credit Cooperative Bank", "City Union Bank Ltd", "Commonwealth Bank of Australia", "Corporation Bank", "Credit Agricole Corporate and Investment Bank", "Credit Suisse AG", "DBS Bank Ltd", "DCB Bank Ltd", "Dena Bank", "Deposit Insurance and Credit Guarantee Corporation", "Deutsche Bank", "Dhanlaxmi Bank Ltd", "DICGC", "Doha Bank QSC", "Dombivli Nagari Sahakari Bank Ltd", "Export Import Bank of India", "Federal Bank Ltd", "Firstrand Bank Ltd", "G P Parsik Bank", "Gurgaon Gramin Bank Ltd", "HDFC Bank Ltd", "HSBX", "HSBC Bank Oman Saog", "ICICI Bank Ltd", "IDBI Ltd", "Indian Bank", "Indian Overseas Bank", "Indusind Bank Ltd", "Industrial and Commercial Bank of China Ltd", "ING Vysya Bank Ltd", "Jalgaon Janata Sahkari Bank Ltd", "Janakalyan Sahkari Bank Ltd", "Janaseva Sahakari Bank (Borivli) Ltd", "Janaseva Sahakari Bank Ltd", "Janata Sahakari Bank Ltd (Pune)", "Jankalyan Sahakari Bank Ltd", "JP Morgan Chase Bank NA", "Kallappanna Awade Ichalkaranji Janata Sahakari Bank Ltd", "Kalupur Commercial Cooperative Bank", "Kapol Cooperative Bank", "Karnataka Bank Ltd", "Karnataka Vikas Grameena Bank", "Karur Vysya Bank", "Kerala Gramin Bank", "Kotak Mahindra Bank", "Laxmi Vilas Bank", "Mahanagar Cooperative Bank Ltd", "Maharashtra State Cooperative Bank", "Mashreq Bank", "Mizuho Corporation Bank Ltd", "Nagar Urban Co-Operative Bank", "Nagpur Nagrik Sahakari Bank Ltd", "National Australia Bank", "New India Cooperative Bank Ltd", "NKGSB Cooperative Bank Ltd", "North Malabar Sahakari Bank Ltd", "Oman International Bank", "Oriental Bank of Commerce", "Pragathi Krishna Gramin Bank", "Prathama Bank", "Prime Co-Operative Bank Ltd", "Punjab and Maharashtra Cooperative Bank Ltd", "Punjab and Sind Bank", "Punjab National Bank", "Rabobank International", "Rajgurunagar Sahakari Bank Ltd", "Rajkot Nagarik Sahakari Bank Ltd", "Ratnakar Bank Ltd", "Reserve Bank of India", "Sahebrao Deshmukh Co-Op. Bank Ltd", "SBER Bank", "Shikshak Sahakari Bank Ltd", "Shinhan Bank", "Shri Chhatrapati Rajarshi Shahu Urban Co-Op Bank Ltd", "Societe Generale", "Solapur Janata Sahkari Bank Ltd", "South Indian Bank", "Standard Chartered Bank", "State Bank of Bikaner and Jaipur", "State Bank of Hyderabad", "State Bank of India", "State Bank of Mauritius Ltd", "State Bank of Mysore", "State Bank of Patiala", "State Bank of Travancore", "Sumitomo Mitsui Banking Corporation", "Sutex Cooperative Bank Ltd", "Syndicate Bank", "Tamil Nadu Mercantile Bank", "The A.P. Mahesh Co-Op Urban Bank Ltd", "The Akola District Central Co-Operative Bank", "The Andhra Pradesh State Coop Bank Ltd", "The Bank of Nova Scotia", "The Cosmos Cooperative Bank Ltd", "The Delhi State Cooperative Bank Ltd", "The Gadchiroli District Central Cooperative Bank Ltd", "The Greater Bombay Co-operative Bank Ltd", "The Gujarat Peoples Co-Op Bank", "The Jalgaon Peoples Co-Op Bank", "The Jammu and Kashmir Bank", "The Kalyan Janata Sahakari Bank Ltd", "The Kangra Central Cooperative Bank Ltd", "The Kangra Cooperative Bank Ltd", "The Karad Urban Co-op Bank Ltd", "The Karnataka State Apex Cooperative Bank Ltd", "The Kurmanchal Nagar Sahkari Bank Ltd", "The Mehsana Urban Cooperative Bank Ltd", "The Mumbai District Central Co-Op Bank Ltd", "The Muncipal Co Operative Bank Ltd, Mumbai", "The Nainital Bank Ltd", "The Nasik Merchants Co-Op Bank Ltd", "The Rajasthan State Cooperative Bank Ltd", "The Royal Bank of Scotland N.V.", "The Saraswat Cooperative Bank Ltd", "The Seva Vikas Co-Operative Bank Ltd", "The Shamrao Vithal Cooperative Bank Ltd", "The Surat District Co Operative Bank Ltd", "The Surat Peoples Co-Op Bank Ltd", "The Tamilnadu State Apex Cooperative Bank", "The Thane Bharat Sahakari Bank Ltd", "The Thane District Central Co-Op Bank Ltd", "The Varachha Co-Op. Bank Ltd", "The Vishweshwar Sahakari Bank Ltd", "The West Bengal State Cooperative Bank Ltd", "The Zeroastrian Cooperative Bank Limited", "TJSB Sahakari Bank Ltd", "Tumkur Grain Merchant Cooperative Bank Ltd", "UCO Bank", "Union Bank of India", "United Bank of India", "United Overseas Bank", "Vasai Vikas Sahakari Bank Ltd", "Vijaya Bank", "Westpac Banking Corporation", "Woori Bank", "Yes Bank Ltd", "Zila Sahkari Bank Ltd Ghaziabad", "The HASTI Co-Operative Bank Ltd", "Bandhan Bank Limited", "IDFC Bank Limited", "Industrial Bank of Korea", "National Bank of Abu Dhabi PJSC", "Surat National Cooperative Bank Limited", "Other Bank"})
        Me.cboDRemittanceBankName.Location = New System.Drawing.Point(215, 594)
        Me.cboDRemittanceBankName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemittanceBankName.Name = "cboDRemittanceBankName"
        Me.cboDRemittanceBankName.Size = New System.Drawing.Size(361, 25)
        Me.cboDRemittanceBankName.TabIndex = 761
        '
        'Label313
        '
        Me.Label313.AutoSize = True
        Me.Label313.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label313.Location = New System.Drawing.Point(4, 601)
        Me.Label313.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(151, 20)
        Me.Label313.TabIndex = 763
        Me.Label313.Text = "Name of the bank *"
        '
        'txtDRemittanceOtherBank
        '
        Me.txtDRemittanceOtherBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceOtherBank.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceOtherBank.Location = New System.Drawing.Point(897, 594)
        Me.txtDRemittanceOtherBank.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceOtherBank.Name = "txtDRemittanceOtherBank"
        Me.txtDRemittanceOtherBank.ReadOnly = True
        Me.txtDRemittanceOtherBank.Size = New System.Drawing.Size(359, 25)
        Me.txtDRemittanceOtherBank.TabIndex = 762
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label314.Location = New System.Drawing.Point(4, 567)
        Me.Label314.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(128, 20)
        Me.Label314.TabIndex = 758
        Me.Label314.Text = "Amount payable"
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label315.Location = New System.Drawing.Point(187, 567)
        Me.Label315.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(159, 20)
        Me.Label315.TabIndex = 759
        Me.Label315.Text = "In foreign currency *"
        '
        'txtDRemittanceAmtPayableForeignCurrency
        '
        Me.txtDRemittanceAmtPayableForeignCurrency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceAmtPayableForeignCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceAmtPayableForeignCurrency.Location = New System.Drawing.Point(393, 566)
        Me.txtDRemittanceAmtPayableForeignCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceAmtPayableForeignCurrency.Name = "txtDRemittanceAmtPayableForeignCurrency"
        Me.txtDRemittanceAmtPayableForeignCurrency.Size = New System.Drawing.Size(183, 25)
        Me.txtDRemittanceAmtPayableForeignCurrency.TabIndex = 756
        Me.txtDRemittanceAmtPayableForeignCurrency.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.Location = New System.Drawing.Point(588, 567)
        Me.Label316.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(112, 20)
        Me.Label316.TabIndex = 760
        Me.Label316.Text = "In Indian Rs. *"
        '
        'txtDRemittanceAmtPayableINR
        '
        Me.txtDRemittanceAmtPayableINR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemittanceAmtPayableINR.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemittanceAmtPayableINR.Location = New System.Drawing.Point(897, 565)
        Me.txtDRemittanceAmtPayableINR.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemittanceAmtPayableINR.Name = "txtDRemittanceAmtPayableINR"
        Me.txtDRemittanceAmtPayableINR.Size = New System.Drawing.Size(359, 25)
        Me.txtDRemittanceAmtPayableINR.TabIndex = 757
        Me.txtDRemittanceAmtPayableINR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDVerPlace
        '
        Me.txtDVerPlace.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDVerPlace.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDVerPlace.Location = New System.Drawing.Point(109, 1090)
        Me.txtDVerPlace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDVerPlace.Name = "txtDVerPlace"
        Me.txtDVerPlace.Size = New System.Drawing.Size(349, 26)
        Me.txtDVerPlace.TabIndex = 740
        '
        'Label303
        '
        Me.Label303.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label303.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label303.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label303.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.Location = New System.Drawing.Point(1, 544)
        Me.Label303.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(1298, 19)
        Me.Label303.TabIndex = 739
        Me.Label303.Text = "REMITTANCE"
        '
        'cboDRemitteeCountryOfResident
        '
        Me.cboDRemitteeCountryOfResident.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitteeCountryOfResident.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitteeCountryOfResident.FormattingEnabled = True
        Me.cboDRemitteeCountryOfResident.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboDRemitteeCountryOfResident.Location = New System.Drawing.Point(592, 512)
        Me.cboDRemitteeCountryOfResident.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitteeCountryOfResident.Name = "cboDRemitteeCountryOfResident"
        Me.cboDRemitteeCountryOfResident.Size = New System.Drawing.Size(265, 27)
        Me.cboDRemitteeCountryOfResident.TabIndex = 738
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label302.Location = New System.Drawing.Point(587, 490)
        Me.Label302.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(505, 20)
        Me.Label302.TabIndex = 737
        Me.Label302.Text = "Country of which the recipient of remittance is resident, if available"
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.Location = New System.Drawing.Point(916, 431)
        Me.Label301.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(195, 20)
        Me.Label301.TabIndex = 736
        Me.Label301.Text = "In Case of Other Country"
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.Location = New System.Drawing.Point(285, 490)
        Me.Label299.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(205, 20)
        Me.Label299.TabIndex = 735
        Me.Label299.Text = "In Case of Other Currency"
        '
        'cboDRemitteeCurrency
        '
        Me.cboDRemitteeCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitteeCurrency.DropDownWidth = 500
        Me.cboDRemitteeCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cboDRemitteeCurrency.FormattingEnabled = True
        Me.cboDRemitteeCurrency.Items.AddRange(New Object() {"AFGAHANI", "ALBANIAN LEK", "ALGERIAN DINAR", " AndORAN PESTA", "ANGOLAN NEW KWANZA", "ARGEBTINE PESOS", "ARMENIAN DRAM", "ARUBAN GUILDER", "AUSTRALIAN DOLLAR", "AUSTRIAN SCHILLING", "AZERBAIJAN MANAT", "BAHAMIAN DOLLAR", "BAHRAINI DINAR", "BANGLADESH TAKA", "BARBADOS DOLLAR", "BELARUSSIAN RUBLE", "BELGIAN FRANC", "BELIZE DOLLAR", "BERMUDIAN DOLLAR", "BHUTAN NGULTRUM", "BOLIVIAN BOLIVIANO", "BOTSWANA PULA", "BRAZILIAN REAL", "BRUNEI DOLLAR", "BULGARIAN LEV", "BURUNDI FRANC", "CBMBODIAN REIL", "CBNDIAN DOLLAR", "CBPE VERDE ESCUDO", "CBYMAN ISLANDS DOLLAR", "CFP FRANCS", "CHILEAN PESO", "COLOMBIAN PESO", "COMOROS FRANC", "COSTA RICBN COLON", "CROATIA KUNA", "CUBAN PESO", "CYPRUS POUND", "DANISH KRONE", "DEUTSCH MARK", "DJIBOUTI FRANC", "DOBRA", "DOMINICBN PESO", "EAST CBRRIBEAN DOLLAR", "ECUADOR SUCRE", "EGYPTIAN POUND", "EL SALVADOR COLON", "ESTONIAN KROON", "ETHOPIAN BIRR", "EURO", "FALKLAND ISLANDSPOUND", "FIJI DOLLAR", "FINISH MARKKA", "FRENCH FRANC", "GAMBIAN DALASI", "GEORGIAN LARI", "GHANA CEDI", "GIBRALTAR POUND", "GREEN DRACHMA", "GUATEMALA QUETZAL", "GUINEA FRANC", "GUINEA-BISSAU PESO", "GUYANA DOLLAR", "HAITI GOURDE", "HONDURAS LEMPIRA", "HONGKONG DOLLAR", "HRYVNIA", "HUNGARIAN FORINT", "ICELAND KRONA", "INDIAN RUPEE", "INDONESIAN RUPIAH", "IRANIAN RIAL", "IRAQI DINAR", "IRISH POUNDS", "ISRAELI SHEKEL", "ITALIAN LIRA", "JAMAICBN DOLLAR", "JAPANESE YEN", "JORDANIAN DINAR", "KAZAKSTAN TENGE", "KENYAN SHILLING", "KINA", "KORUNA", "KUWAITI DINAR", "KWACHA", "KYAT", "KYRGYZSTAN SOM", "LAOS KIP", "LATVIAN LAT", "LEBANESE POUND", "LEONE", "LESOTHO LOTI", "LIBERIAN DOLLAR", "LIBYAN DINAR", "LILANGENI", "LITHUANIAN LITAS", "LUXEMBOURG FRANCS", "MACBU PATACB", "MACEDONIAN DENAR", "MALAGASSY FRANC", "MALAWIAN KWACHA", "MALAYSIAN RINGGIT", "MALTESE LIRA", "MAURITANIAN OUGUIYA", "MAURITIUS RUPEE", "MEXICBN PESO", "MOLDOVAN LEU", "MONGOLIAN TUGRIK", "MORACCBN DIRHAM", "MOZAMBIQUE METICBL", "NAMIBIA DOLLAR", "NEPALESE RUPEE", "NETHERLAND ANTILLIAN GUILDER", "NETHERLANDS GUILDER", "NEW DINAR", "NEW TAIWAN DOLLAR", "NEW ZEALAND DOLLAR", "NICBRAGUAN CORDOBA ORO", "NIGERIAN NAIRA", "NORTH KOREAN WON", "NORWEGIAN KRONES", "PAKISTANI RUPEE", "PANAMAN BALBOA", "PARAGUAY GUARANI", "PARANGA", "PERUVIAN NUEVO SOL", "PESO", "PHILLIPINES PESOS", "POLISH ZLOTY", "PORTUGUESE ESCUDO", "POUND STERLING", "QATARI RIAL", "RAND", "RIAL OMANIS", "ROMANIAN LEU", "ROUBLE", "RWANDA FRANC", "SAUDI RIYAL", "SEYCHELLES RUPEE", "SINGAPORE DOLLAR", "SLOVAKI KORUNA", "SLOVENIAN TOLAR", "SOLOMAN ISLANDS DOLLAR", "SOMALI SHILLING", "SOUTH KOREAN WON", "SPANISH PESETA", ">SRI LANKA RUPEE", "ST. HELENA POUND", "SUDANESE DINAR", "SURINAME GUILDER", "SWEDISH KRONA", "SWISS FRANC", "SYRIAN POUND", "TAJIK ROUBLE", "TALA", "TANZANIAN SCHILLING", "THAI BAHTS", "TIMOR ESCUDO", "TRINIDAD & TOBAGO DOLLAR", "TURKEMENI MANAT", "TURKISH LIRA", "TURNISIAN DINAR", "UAE DIRHAM", "UGANDA SHILLING", "US DOLLAR", "UZBEKISTAN SUM", "VATU", "VENEZUELAN BOLIVAR", "VIETNAM DONG", "YEMENI RIAL", "YUAN RENMINBI", "ZAIRE", "ZIMBABWE DOLLAR", "CFA FRANC", "OTHERS"})
        Me.cboDRemitteeCurrency.Location = New System.Drawing.Point(7, 513)
        Me.cboDRemitteeCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitteeCurrency.Name = "cboDRemitteeCurrency"
        Me.cboDRemitteeCurrency.Size = New System.Drawing.Size(275, 25)
        Me.cboDRemitteeCurrency.TabIndex = 732
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label300.Location = New System.Drawing.Point(3, 490)
        Me.Label300.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(87, 20)
        Me.Label300.TabIndex = 734
        Me.Label300.Text = "Currency: "
        '
        'txtDRemitteeOtherCurrency
        '
        Me.txtDRemitteeOtherCurrency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeOtherCurrency.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeOtherCurrency.Location = New System.Drawing.Point(288, 514)
        Me.txtDRemitteeOtherCurrency.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeOtherCurrency.Name = "txtDRemitteeOtherCurrency"
        Me.txtDRemitteeOtherCurrency.ReadOnly = True
        Me.txtDRemitteeOtherCurrency.Size = New System.Drawing.Size(291, 25)
        Me.txtDRemitteeOtherCurrency.TabIndex = 733
        '
        'txtDRemitteeOtherCountryOfRemittance
        '
        Me.txtDRemitteeOtherCountryOfRemittance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeOtherCountryOfRemittance.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeOtherCountryOfRemittance.Location = New System.Drawing.Point(875, 455)
        Me.txtDRemitteeOtherCountryOfRemittance.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeOtherCountryOfRemittance.Name = "txtDRemitteeOtherCountryOfRemittance"
        Me.txtDRemitteeOtherCountryOfRemittance.ReadOnly = True
        Me.txtDRemitteeOtherCountryOfRemittance.Size = New System.Drawing.Size(251, 26)
        Me.txtDRemitteeOtherCountryOfRemittance.TabIndex = 551
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label285.Location = New System.Drawing.Point(871, 377)
        Me.Label285.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(72, 20)
        Me.Label285.TabIndex = 550
        Me.Label285.Text = "Zip code"
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label286.Location = New System.Drawing.Point(871, 320)
        Me.Label286.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(107, 20)
        Me.Label286.TabIndex = 549
        Me.Label286.Text = "Area/Locality"
        '
        'txtDRemitteeEmail
        '
        Me.txtDRemitteeEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeEmail.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeEmail.Location = New System.Drawing.Point(8, 457)
        Me.txtDRemitteeEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeEmail.Name = "txtDRemitteeEmail"
        Me.txtDRemitteeEmail.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitteeEmail.TabIndex = 537
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.Location = New System.Drawing.Point(5, 433)
        Me.Label287.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(118, 20)
        Me.Label287.TabIndex = 548
        Me.Label287.Text = "Email Address"
        '
        'cboDRemitteeCountryRemittanceMade
        '
        Me.cboDRemitteeCountryRemittanceMade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitteeCountryRemittanceMade.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitteeCountryRemittanceMade.FormattingEnabled = True
        Me.cboDRemitteeCountryRemittanceMade.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboDRemitteeCountryRemittanceMade.Location = New System.Drawing.Point(593, 455)
        Me.cboDRemitteeCountryRemittanceMade.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitteeCountryRemittanceMade.Name = "cboDRemitteeCountryRemittanceMade"
        Me.cboDRemitteeCountryRemittanceMade.Size = New System.Drawing.Size(265, 27)
        Me.cboDRemitteeCountryRemittanceMade.TabIndex = 539
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.Location = New System.Drawing.Point(285, 433)
        Me.Label288.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(86, 20)
        Me.Label288.TabIndex = 547
        Me.Label288.Text = "Phone No."
        '
        'txtDRemitteePhone
        '
        Me.txtDRemitteePhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteePhone.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteePhone.Location = New System.Drawing.Point(288, 457)
        Me.txtDRemitteePhone.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteePhone.Name = "txtDRemitteePhone"
        Me.txtDRemitteePhone.Size = New System.Drawing.Size(293, 26)
        Me.txtDRemitteePhone.TabIndex = 538
        '
        'Label289
        '
        Me.Label289.AutoSize = True
        Me.Label289.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label289.Location = New System.Drawing.Point(589, 432)
        Me.Label289.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label289.Name = "Label289"
        Me.Label289.Size = New System.Drawing.Size(292, 20)
        Me.Label289.TabIndex = 546
        Me.Label289.Text = "Country to Which Remittance is made"
        '
        'cboDRemitteeCountry
        '
        Me.cboDRemitteeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitteeCountry.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitteeCountry.FormattingEnabled = True
        Me.cboDRemitteeCountry.Items.AddRange(New Object() {"Afghanistan-93", "Albania-355", "Algeria-213", " Andorra-376", "Angola-244", "Antigua and Barbuda-1268", "Argentina-54", "Armenia-374", "Australia-61", "Austria-43", "Azerbaijan-994", "Bahamas-1242", "Bahrain-973", "Bangladesh-880", "Barbados-1246", "Belarus-375", "Belgium-32", "Belize-501", "Benin-229", "Bhutan-975", "Bolivia-591", "Bosnia and Herzegovina-387", "Botswana-267", "Brazil-55", "Brunei Darussalam-673", "Bulgaria-359", "Burkina Faso-226", "Burundi-257", "Cambodia-855", "Cameroon-237", "Canada-1", "Cape Verde-238", "Central African Republic-236", "Chad-235", "Chile-56", "China-86", "Colombia-57", "Comoros-270", "Congo-242", "Costa Rica-506", "Côte d'Ivoire (IVORY COAST)-225", "Croatia-385", "Cuba-53", "Cyprus-357", "Czech Republic-420", "Democratic People's Republic of Korea (North Korea)-850", "Democratic Republic of the Congo-243", "Denmark-45", "Djibouti-253", "Dominica-1767", "Dominican Republic-1809", "Ecuador-593", "Egypt-20", "El Salvador-503", "Equatorial Guinea-240", "Eritrea-291", "Estonia-372", "Ethiopia-251", "Fiji Islands-679", "Finland-358", "France-33", "Gabon-241", "Gambia-220", "Georgia-995", "Germany-49", "Ghana-233", "Greece-30", "Grenada-1473", "Guatemala-502", "Guinea-224", "Guinea Bissau-245", "Guyana-592", "Haiti-509", "Honduras-504", "Hungary-36", "Iceland-354", "India-91", "Indonesia-62", "Iran-98", "Iraq-964", "Ireland-353", "Israel-972", "Italy-5", "Jamaica-1876", "Japan-81", "Jordan-962", "Kazakhstan-7", "Kenya-254", "Kiribati-686", "Kuwait-965", "Kyrgyzstan-996", "Lao People's Democratic Republic-856", "Latvia-371", "Lebanon-961", "Lesotho-266", "Liberia-231", "Libya-218", "Liechtenstein-423", "Lithuania-370", "Luxembourg-352", "Macedonia-389", "Madagascar-261", "Malawi-265", "Malaysia-60", "Maldives-960", "Mali-223", "Malta-356", "Marshall Islands-692", "Mauritania-222", "Mauritius-230", "Mexico-52", "Micronesia-691", "Monaco-377", "Mongolia-976", "Montenegro-382", "Morocco-212", "Mozambique-258", "Myanmar-95", "Namibia-264", "Nauru-674", "Nepal-977", "Netherlands-31", "New Zealand-64", "Nicaragua-505", "Niger-227", "Nigeria-234", "Norway-47", "Oman-968", "Pakistan-92", "Palau-680", "Panama-507", "Papua New Guinea-675", "Paraguay-595", "Peru-51", "Philippines-63", "Poland-48", "Portugal-14", "Qatar-974", "Republic of Korea (South Korea)-82", "Republic of Moldova-373", "Romania-40", "Russian Federation-8", "Rwanda-250", "Saint Kitts and Nevis-1869", "Saint Lucia-1758", "Saint Vincent and the Grenadines-1784", "Samoa-685", "San Marino-378", "Sao Tome and Principe-239", "Saudi Arabia-966", "Senegal-221", "Serbia-381", "Seychelles-248", "Sierra Leone-232", "Singapore-65", "Slovakia-421", "Slovenia-386", "Solomon Islands-677", "Somalia-252", "South Africa-28", "South Sudan-211", "Spain-35", "Sri Lanka-94", "Sudan-249", "Suriname-597", "Swaziland-268", "Sweden-46", "Switzerland-41", "Syrian Arab Republic-963", "Tajikistan-992", "Thailand-66", "Timor Leste-670", "Togo-228", "Tonga-676", "Trinidad and Tobago-1868", "Tunisia-216", "Turkey-90", "Turkmenistan-993", "Tuvalu-688", "Uganda-256", "Ukraine-380", "United Arab Emirates-971", "United Kingdom of Great Britain and Northern Ireland-44", "United Republic of Tanzania-255", "United States of America-2", "Uruguay-598", "Uzbekistan-998", "Vanuatu-678", "Venezuela-58", "Vietnam-84", "Yemen-967", "Zambia-260", "Zimbabwe-263", "Others-9999"})
        Me.cboDRemitteeCountry.Location = New System.Drawing.Point(593, 400)
        Me.cboDRemitteeCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitteeCountry.Name = "cboDRemitteeCountry"
        Me.cboDRemitteeCountry.Size = New System.Drawing.Size(265, 27)
        Me.cboDRemitteeCountry.TabIndex = 535
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label290.Location = New System.Drawing.Point(285, 377)
        Me.Label290.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(48, 20)
        Me.Label290.TabIndex = 545
        Me.Label290.Text = "State"
        '
        'txtDRemitteeCity
        '
        Me.txtDRemitteeCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeCity.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeCity.Location = New System.Drawing.Point(8, 401)
        Me.txtDRemitteeCity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeCity.Name = "txtDRemitteeCity"
        Me.txtDRemitteeCity.Size = New System.Drawing.Size(274, 26)
        Me.txtDRemitteeCity.TabIndex = 533
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label291.Location = New System.Drawing.Point(4, 377)
        Me.Label291.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(143, 20)
        Me.Label291.TabIndex = 544
        Me.Label291.Text = "Town/City/District"
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label292.Location = New System.Drawing.Point(587, 322)
        Me.Label292.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(192, 20)
        Me.Label292.TabIndex = 543
        Me.Label292.Text = " Road/Street/Post Office"
        '
        'txtDRemitteeRoad
        '
        Me.txtDRemitteeRoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeRoad.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeRoad.Location = New System.Drawing.Point(593, 346)
        Me.txtDRemitteeRoad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeRoad.Name = "txtDRemitteeRoad"
        Me.txtDRemitteeRoad.Size = New System.Drawing.Size(266, 26)
        Me.txtDRemitteeRoad.TabIndex = 531
        '
        'txtDRemitteeArea
        '
        Me.txtDRemitteeArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeArea.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeArea.Location = New System.Drawing.Point(873, 346)
        Me.txtDRemitteeArea.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeArea.Name = "txtDRemitteeArea"
        Me.txtDRemitteeArea.Size = New System.Drawing.Size(253, 26)
        Me.txtDRemitteeArea.TabIndex = 532
        '
        'cboDRemitteeState
        '
        Me.cboDRemitteeState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDRemitteeState.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDRemitteeState.FormattingEnabled = True
        Me.cboDRemitteeState.Items.AddRange(New Object() {"ANDAMAN AND NICOBAR ISLANDS  ", "ANDHRA PRADESH  ", "ARUNACHAL PRADESH  ", "ASSAM  ", "BIHAR  ", "CHANDIGARH  ", "CHHATISHGARH  ", "DADRA & NAGAR HAVELI  ", "DAMAN & DIU  ", "DELHI  ", "GOA  ", "GUJARAT  ", "HARYANA  ", "HIMACHAL PRADESH  ", "JAMMU & KASHMIR  ", "JHARKHAND  ", "KARNATAKA  ", "KERALA  ", "LAKHSWADEEP  ", "MADHYA PRADESH  ", "MAHARASHTRA  ", "MANIPUR  ", "MEGHALAYA  ", "MIZORAM  ", "NAGALAND  ", "ORISSA  ", "PONDICHERRY  ", "PUNJAB  ", "RAJASTHAN  ", "SIKKIM  ", "TAMILNADU  ", "TRIPURA  ", "UTTAR PRADESH  ", "UTTARANCHAL  ", "WEST BENGAL", "TELANGANA", "ODISHA"})
        Me.cboDRemitteeState.Location = New System.Drawing.Point(288, 401)
        Me.cboDRemitteeState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboDRemitteeState.Name = "cboDRemitteeState"
        Me.cboDRemitteeState.Size = New System.Drawing.Size(292, 27)
        Me.cboDRemitteeState.TabIndex = 534
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label293.Location = New System.Drawing.Point(591, 377)
        Me.Label293.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(67, 20)
        Me.Label293.TabIndex = 542
        Me.Label293.Text = "Country"
        '
        'txtDRemitteePremises
        '
        Me.txtDRemitteePremises.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteePremises.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteePremises.Location = New System.Drawing.Point(288, 346)
        Me.txtDRemitteePremises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteePremises.Name = "txtDRemitteePremises"
        Me.txtDRemitteePremises.Size = New System.Drawing.Size(293, 26)
        Me.txtDRemitteePremises.TabIndex = 530
        '
        'Label294
        '
        Me.Label294.AutoSize = True
        Me.Label294.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.Location = New System.Drawing.Point(284, 322)
        Me.Label294.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(278, 20)
        Me.Label294.TabIndex = 541
        Me.Label294.Text = "Name of Premises /Building/ Village"
        '
        'txtDRemitteeZipCode
        '
        Me.txtDRemitteeZipCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeZipCode.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeZipCode.Location = New System.Drawing.Point(873, 400)
        Me.txtDRemitteeZipCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDRemitteeZipCode.Name = "txtDRemitteeZipCode"
        Me.txtDRemitteeZipCode.Size = New System.Drawing.Size(253, 26)
        Me.txtDRemitteeZipCode.TabIndex = 536
        '
        'txtDRemitteeFlat
        '
        Me.txtDRemitteeFlat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDRemitteeFlat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDRemitteeFlat.Location = New System.Drawing.Point(8, 346)

    End Sub

End Class
