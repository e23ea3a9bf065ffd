' Supports the remittance, beneficiary and accountant parts of the form.
' CheckAccountantMasterTable makes sure the accountant master table exists, using a catalog check
' on SQL Server and a guarded create on MySQL, and reports any error in a message box instead of
' passing it to the caller. Choosing a nature-of-remittance code refills the RBI code list with
' "description|code" entries picked by the position of the choice. Four lookup combos unlock a
' free-text "other" box only when their last item is chosen, and wipe it otherwise. Pressing
' Delete in a combo clears its selection, and entering a text box selects all of its text.
Imports FarPoint
Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates TDS_AccountantMaster once if it is missing, leaving an existing table and its rows
    ''' untouched. It relies on the shared blnIsMySql flag, GetReader and RunSql. Any error jumps to
    ''' L1, which shows a message and resumes at L0. The method then returns normally, so the caller
    ''' cannot tell whether the table now exists.
    ''' </summary>
    Private Sub CheckAccountantMasterTable()
        'Make once entry in TDS_AccountantMaster 

        On Error GoTo L1

        ' Runs before either branch so that both the lookup and the create go through the same
        ' connection check.
        Call CheckDatabaseConnection()
        Dim strsql As String
        ' The SQL Server create statement below has no existence guard of its own, so the table is
        ' looked up in sys.Tables first. The MySQL branch skips the lookup and relies on IF NOT
        ' EXISTS instead.
        If Not blnIsMySql Then
            strsql = "Select * from sys.Tables where name ='TDS_AccountantMaster'"
            ' The reader is closed on both branches before anything else runs, so no open reader
            ' is left on the connection when RunSql sends the create.
            With GetReader(strsql)
                ' Matches on the table name only, not the schema, so a TDS_AccountantMaster table
                ' in any schema counts as present and stops the create.
                If .HasRows Then
                    .Close()
                Else
                    .Close()
                    ' ID is an identity column and the clustered primary key, and every other
                    ' column allows NULL. The free-text address columns are nvarchar(max) here,
                    ' but only nvarchar(500) in the MySQL statement.
                    strsql = "CREATE TABLE [dbo].[TDS_AccountantMaster]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AccountantName] [nvarchar](150) NULL,[FirmName] [nvarchar](150) NULL,[Flat] [nvarchar](max) NULL,[Premises] [nvarchar](max) NULL,[Road] [nvarchar](max) NULL,[Area] [nvarchar](max) NULL,[City] [nvarchar](max) NULL,[AccountantState] [nvarchar](max) NULL,[Country] [nvarchar](max) NULL,[PIN] [nvarchar](10) NULL,[MembershipNo] [nvarchar](10) NULL,[RegistrationNo] [nvarchar](10) NULL,[CAUserID] [nvarchar](50) NULL,[CAPAN] [nvarchar](20) NULL,[CADOB] [nvarchar](20) NULL,[CAPassword] [nvarchar](20) NULL,CONSTRAINT [PK_TDS_AccountantMaster] PRIMARY KEY CLUSTERED([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                    RunSql(strsql)
                End If
            End With
        Else
            ' IF NOT EXISTS makes repeated calls no-ops on MySQL. The column names match the SQL
            ' Server branch, so code reading the table sees the same names on either database,
            ' though the address column widths differ.
            strsql = "CREATE TABLE IF NOT EXISTS TDS_AccountantMaster(ID bigint NOT NULL AUTO_INCREMENT,AccountantName nvarchar(150) NULL,FirmName nvarchar(150) NULL,Flat nvarchar(500) NULL,Premises nvarchar(500) NULL,Road nvarchar(500) NULL,Area nvarchar(500) NULL,City nvarchar(500) NULL,AccountantState nvarchar(500) NULL,Country nvarchar(500) NULL,PIN nvarchar(10) NULL,MembershipNo nvarchar(10) NULL,RegistrationNo nvarchar(10) NULL,CAUserID nvarchar(50) NULL,CAPAN nvarchar(20) NULL,CADOB nvarchar(20) NULL,CAPassword nvarchar(20) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strsql)
        End If
' Shared exit point for the normal path, and the target of Resume after an error.
L0:
        Exit Sub
L1:
        ' Names the form and the method in the message so the source of the failure is visible,
        ' then continues at L0 rather than raising the error.
        MsgBox("Error at frmForm15CBNew : CheckAccountantMasterTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub lnkNotification_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkNotification.LinkClicked
        ' If Shell fails, for example because explorer cannot be started, the error is swallowed
        ' and the click simply does nothing.
        On Error Resume Next
        ' Explorer is given the web address and opens it with the system's default handler.
        ' vbMaximizedFocus asks for a maximized window that has focus.
        Shell("explorer https://www.incometaxindia.gov.in/communications/notification/notification93_2015.pdf", vbMaximizedFocus)
    End Sub

    Private Sub lnkInstruction_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkInstruction.LinkClicked
        ' Same silent-failure pattern as the notification link: a failed launch leaves the form as
        ' it was.
        On Error Resume Next
        Shell("explorer https://www.incometaxindiaefiling.gov.in/eFiling/Portal/StaticPDF/Form15CA_CB.pdf", vbMaximizedFocus)
    End Sub

    Private Sub txtDTAAArtical_Enter(sender As Object, e As EventArgs) Handles txtDTAAArtical.Enter
        ' Selecting everything on entry means the first keystroke replaces the old value instead
        ' of inserting into it. The same pattern is repeated in every _Enter handler below.
        txtDTAAArtical.SelectAll()
    End Sub

    Private Sub txtDTAAArtical_TextChanged(sender As Object, e As EventArgs) Handles txtDTAAArtical.TextChanged
    End Sub

    Private Sub txtSTCG_Enter(sender As Object, e As EventArgs) Handles txtSTCG.Enter
        txtSTCG.SelectAll()
    End Sub

    Private Sub txtSTCG_TextChanged(sender As Object, e As EventArgs) Handles txtSTCG.TextChanged
    End Sub

    Private Sub cboNatureOfRemittanceCode_KeyDown(sender As Object, e As KeyEventArgs) Handles cboNatureOfRemittanceCode.KeyDown
        ' Setting SelectedIndex to -1 clears the choice and raises SelectedIndexChanged. Because
        ' no Case matches -1, the RBI code list is then left empty.
        If e.KeyCode = Keys.Delete Then
            cboNatureOfRemittanceCode.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the RBI code list from scratch on every change. Items.Clear runs first so entries
    ''' from an earlier choice never pile up, and any RBI code the user had already picked is
    ''' dropped with them. Each Case number is a position in cboNatureOfRemittanceCode, so
    ''' reordering that combo's items changes which list appears. An index of -1, or any index above
    ''' 23, leaves the list empty.
    ''' </summary>
    Private Sub cboNatureOfRemittanceCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNatureOfRemittanceCode.SelectedIndexChanged
        cboRBICode.Items.Clear()
        ' Each item packs a readable description and an RBI purpose code into one string joined by
        ' a pipe. For example, "Business travel|RB-3.1-S0301" has the description "Business
        ' travel" and the code "RB-3.1-S0301".
        Select Case cboNatureOfRemittanceCode.SelectedIndex
            ' Position 0 gives the RB-0.1 group. Positions 0 through 7 map in turn to RB-0.1
            ' through RB-0.8.
            Case 0
                cboRBICode.Items.Add("Acquisition of non-produced non-financial assets (Purchase of intangible assets like patents, copyrights, trademarks etc., land acquired by government, use of natural resources)|RB-0.1-S0017")
                cboRBICode.Items.Add("Acquisition of non-produced non-financial assets (Purchase of intangible assets like patents, copyrights, trademarks etc., use of natural resources) \u2013 Non-Government|RB-0.1-S0019")
                cboRBICode.Items.Add("Other capital payments not included elsewhere|RB-0.1-S0099")
                cboRBICode.Items.Add("Capital transfers (Guarantees payments, Investment Grand given by the government/international organisation, exceptionally large Non-life insurance claims) \u2013 Government|RB-0.1-S0026")
                cboRBICode.Items.Add("Capital transfers (Guarantees payments, Investment Grand given by the Non-government, exceptionally large Non-life insurance claims) \u2013Non-Government|RB-0.1-S0027")
            Case 1
                cboRBICode.Items.Add("Indian Direct investment abroad (in branches \u2013 wholly owned subsidiaries) in equity Shares|RB-0.2-S0003")
                cboRBICode.Items.Add("Indian Direct investment abroad (in subsidiaries and associates) in debt instruments|RB-0.2-S0004")
                cboRBICode.Items.Add("Indian investment abroad \u2013 in real estate|RB-0.2-S0005")
                cboRBICode.Items.Add("Repatriation of Foreign Direct Investment made by overseas Investors in India \u2013 in equity shares|RB-0.2-S0006")
                cboRBICode.Items.Add("Repatriation of Foreign Direct Investment in made by overseas Investors India \u2013 in debt instruments|RB-0.2-S0007")
                cboRBICode.Items.Add("Repatriation of Foreign Direct Investment made by overseas Investors in India \u2013 in real estate|RB-0.2-S0008")
            Case 2
                cboRBICode.Items.Add("Indian Portfolio investment abroad \u2013in equity shares|RB-0.3-S0001")
                cboRBICode.Items.Add("Indian Portfolio investment abroad \u2013in debt instruments|RB-0.3-S0002")
                cboRBICode.Items.Add("Repatriation of Foreign Portfolio Investment made by overseas Investors in India \u2013 in equity shares|RB-0.3-S0009")
                cboRBICode.Items.Add("Repatriation of Foreign Portfolio Investment made by overseas Investors in India \u2013 in debt instruments|RB-0.3-S0010")
            Case 3
                ' The first entry carries only the group code RB-0.4, with no S-suffix, and it can
                ' be chosen like any other item. The lists at positions 11, 14 and 17 open the
                ' same way.
                cboRBICode.Items.Add("External Commercial Borrowings|RB-0.4")
                cboRBICode.Items.Add("Loans extended to Non \u2013 Residents|RB-0.4-S0011")
                cboRBICode.Items.Add("Repayment of long \u2013 medium term loans with original maturity above one year received from Non-Residents|RB-0.4-S0012")
            Case 4
                cboRBICode.Items.Add("Repayment of short term loans with original maturity up to one year received from Non-Residents|RB-0.5-S0013")
            Case 5
                cboRBICode.Items.Add("Repatriation of Non-Resident Deposits (FCNR(B)/NR(E)RA |RB-0.6-S0014")
                cboRBICode.Items.Add("Repayment of loans \u2013 overdrafts taken by ADs on their own|RB-0.6-S0015")
                cboRBICode.Items.Add("Sale of a foreign currency against another foreign currency|RB-0.6-S0016")
            Case 6
                cboRBICode.Items.Add("Payments made on account of margin payments, premium payment and settlement amount etc. under Financial derivative|RB-0.7-S0020")
                cboRBICode.Items.Add("Payments made on account of sale of share under Employee stock option|RB-0.7-S0021")
                cboRBICode.Items.Add("Investment in Indian Depositories Receipts (IDRs)|RB-0.7-S0022")
                cboRBICode.Items.Add("Opening of foreign currency account abroad with a bank|RB-0.7-S0023")
            Case 7
                cboRBICode.Items.Add("External Assistance extended by India. e.g. Loans and advances extended by India to Foreign governments under|RB-0.8-S0024")
                cboRBICode.Items.Add("Repayments made on account of External Assistance received by India|RB-0.8-S0025")
            ' From position 8 onward the codes switch to RB-1.1, RB-2.1 and so on. The selected
            ' position, not the digit inside the code, decides which list is loaded.
            Case 8
                cboRBICode.Items.Add("Advance payment against imports made to countries other than Nepal and Bhutan|RB-1.1-S0101")
                cboRBICode.Items.Add("Payment towards imports-settlement of invoice other than Nepal and Bhutan|RB-1.1-S0102")
                cboRBICode.Items.Add("Imports by diplomatic missions other than Nepal and Bhutan|RB-1.1-S0103")
                cboRBICode.Items.Add("Intermediary trade/transit trade, i.e., third country export passing through India|RB-1.1-S0104")
                cboRBICode.Items.Add("Goods acquired under merchanting / Payment against import leg of merchanting trade*|RB-1.1-S0108")
                cboRBICode.Items.Add("Payments made for Imports from Nepal and Bhutan, if any|RB-1.1-S0109")
            Case 9
                cboRBICode.Items.Add("Payments for surplus freight/passenger fare by foreign shipping companies operating in India|RB-2.1-S0201")
                cboRBICode.Items.Add("Payment for operating expenses of Indian shipping companies operating abroad|RB-2.1-S0202")
                cboRBICode.Items.Add("Freight on imports \u2013Shipping companies|RB-2.1-S0203")
                cboRBICode.Items.Add("Freight on exports \u2013Shipping companies|RB-2.1-S0204")
                cboRBICode.Items.Add("Operational leasing/Rental of Vessels (with crew) \u2013Shipping companies|RB-2.1-S0205")
                cboRBICode.Items.Add("Booking of passages abroad\u2013Shipping companies|RB-2.1-S0206")
                cboRBICode.Items.Add("Payments for surplus freight/passenger fare by foreign Airlines companies operating in India|RB-2.1-S0207")
                cboRBICode.Items.Add("Operating expenses of Indian Airlines companies operating|RB-2.1-S0208")
                cboRBICode.Items.Add("Freight on imports \u2013Airlines companies|RB-2.1-S0209")
                cboRBICode.Items.Add("Freight on exports \u2013Airlines companies|RB-2.1-S0210")
                cboRBICode.Items.Add("Operational leasing / Rental of Vessels (with crew) \u2013Airline companies|RB-2.1-S0211")
                cboRBICode.Items.Add("Booking of passages abroad \u2013Airlines companies|RB-2.1-S0212")
                cboRBICode.Items.Add("Payments on account of stevedoring, demurrage, port handling charges etc.(Shipping companies)|RB-2.1-S0214")
                cboRBICode.Items.Add("Payments on account of stevedoring, demurrage, port handling charges, etc.(Airlines companies)|RB-2.1-S0215")
                cboRBICode.Items.Add("Payments for Passenger -Shipping companies|RB-2.1-S0216")
                cboRBICode.Items.Add("Other payments by Shipping companies|RB-2.1-S0217")
                cboRBICode.Items.Add("Payments for Passenger -Airlines companies|RB-2.1-S0218")
                cboRBICode.Items.Add("Other Payments by Airlines companies|RB-2.1-S0219")
                cboRBICode.Items.Add("Payments on account of freight under other modes of transport (Internal Waterways, Roadways, Railways, Pipeline transports and others)|RB-2.1-S0220")
                cboRBICode.Items.Add("Payments on account of passenger fare under other modes of transport (Internal Waterways, Roadways, Railways, Pipeline transports and others)|RB-2.1-S0221")
                cboRBICode.Items.Add("Postal \u2013 Courier services by Air|RB-2.1-S0222")
                cboRBICode.Items.Add("Postal \u2013 Courier services by Sea|RB-2.1-S0223")
                cboRBICode.Items.Add("Postal \u2013 Courier services by others|RB-2.1-S0224")
            ' Position 10 gives RB-3.1, and position 11 goes straight to RB-5.1. None of the lists
            ' here contains an RB-4 code.
            Case 10
                cboRBICode.Items.Add("Business travel|RB-3.1-S0301")
                cboRBICode.Items.Add("Travel for pilgrimage|RB-3.1-S0303")
                cboRBICode.Items.Add("Travel for medical treatment|RB-3.1-S0304")
                cboRBICode.Items.Add("Travel for education (including fees, hostel expenses etc.)|RB-3.1-S0305")
                cboRBICode.Items.Add("Other travel (including holiday trips and payments for settling international credit cards transactions)|RB-3.1-S0306")
            Case 11
                cboRBICode.Items.Add("Construction Services|RB-5.1")
                cboRBICode.Items.Add("Construction of projects abroad by Indian companies including import of goods at project site abroad|RB-5.1-S0501")
                cboRBICode.Items.Add("Cost of construction etc. of projects executed by foreign companies in India.|RB-5.1-S0502")
            Case 12
                cboRBICode.Items.Add("Life Insurance premium except term insurance|RB-6.1-S0601")
                cboRBICode.Items.Add("Freight insurance \u2013relating to import and export of goods|RB-6.1-S0602")
                cboRBICode.Items.Add("Other general insurance premium including reinsurance premium; and term life insurance premium|RB-6.1-S0603")
                cboRBICode.Items.Add("Auxiliary services including commission on insurance|RB-6.1-S0605")
                cboRBICode.Items.Add("Insurance claim Settlement of non-life  insurance; and life insurance (only term insurance)|RB-6.1-S0607")
                cboRBICode.Items.Add("Life Insurance Claim Settlements|RB-6.1-S0608")
                cboRBICode.Items.Add("Standardised guarantee services|RB-6.1-S0609")
                cboRBICode.Items.Add("Premium for pension funds|RB-6.1-S0610")
                cboRBICode.Items.Add("Periodic pension entitlements e.g. monthly quarterly or yearly payments of pension amounts by Indian Pension Fund|RB-6.1-S0611")
                cboRBICode.Items.Add("Invoking of standardised guarantees|RB-6.1-S0612")
            Case 13
                cboRBICode.Items.Add("Financial intermediation, except investment banking -Bank charges, collection charges, LC charges etc.|RB-7.1-S0701")
                cboRBICode.Items.Add("Investment banking \u2013brokerage, under writing commission|RB-7.1-S0702")
                cboRBICode.Items.Add("Auxiliary services \u2013charges on operation \u2013 regulatory fees, custodial services, depository services etc.|RB-7.1-S0703")
            ' Position 14 opens with the bare group code RB-8.1 ahead of its S08xx entries.
            Case 14
                cboRBICode.Items.Add("Telecommunication, Computer \u2013 Information  Services|RB-8.1")
                cboRBICode.Items.Add("Hardware consultancy/implementation|RB-8.1-S0801")
                cboRBICode.Items.Add("Software consultancy / implementation|RB-8.1-S0802")
                cboRBICode.Items.Add("Data base, data processing charges|RB-8.1-S0803")
                cboRBICode.Items.Add("Repair and maintenance of computer and software|RB-8.1-S0804")
                cboRBICode.Items.Add("News agency services|RB-8.1-S0805")
                cboRBICode.Items.Add("Other information services-Subscription to newspapers|RB-8.1-S0806")
                cboRBICode.Items.Add("Off-site software imports|RB-8.1-S0807")
                cboRBICode.Items.Add("Telecommunication services including electronic mail services and voice mail services|RB-8.1-S0808")
                cboRBICode.Items.Add("Satellite services including space shuttle and rockets etc.|RB-8.1-S0809")
            Case 15
                cboRBICode.Items.Add("Franchises services|RB-9.1-S0901")
                cboRBICode.Items.Add("Payment for use, through licensing arrangements, of produced originals or prototypes (such as manuscripts and films), patents, copyrights, trademarks and industrial processes etc.|RB-9.1-S0902")
            ' Position 16 holds the largest list, the RB-10.1 group of 21 entries.
            Case 16
                cboRBICode.Items.Add("Trade related services \u2013commission on exports / imports|RB-10.1-S1002")
                cboRBICode.Items.Add("Operational leasing services (other than financial leasing) without operating crew, including charter hire- Airlines companies|RB-10.1-S1003")
                cboRBICode.Items.Add("Legal services|RB-10.1-S1004")
                cboRBICode.Items.Add("Accounting, auditing, book-keeping services|RB-10.1-S1005")
                cboRBICode.Items.Add("Business and management consultancy and public relations|RB-10.1-S1006")
                cboRBICode.Items.Add("Advertising, trade fair service|RB-10.1-S1007")
                cboRBICode.Items.Add("Research \u2013 Development services|RB-10.1-S1008")
                cboRBICode.Items.Add("Architectural services|RB-10.1-S1009")
                cboRBICode.Items.Add("Agricultural services like protection against insects \u2013 disease, increasing of harvest yields, forestry services|RB-10.1-S1010")
                cboRBICode.Items.Add("Payments for maintenance of offices abroad|RB-10.1-S1011")
                cboRBICode.Items.Add("Environmental Services|RB-10.1-S1013")
                cboRBICode.Items.Add("Engineering Services|RB-10.1-S1014")
                cboRBICode.Items.Add("Tax consulting services|RB-10.1-S1015")
                cboRBICode.Items.Add("Market research and public opinion polling service|RB-10.1-S1016")
                cboRBICode.Items.Add("Publishing and printing services|RB-10.1-S1017")
                cboRBICode.Items.Add("Mining services like on \u2013site processing services analysis of|RB-10.1-S1018")
                cboRBICode.Items.Add("Mining services like on \u2013site processing services analysis of|RB-10.1-S1020")
                cboRBICode.Items.Add("Wholesale and retailing trade services|RB-10.1-S1021")
                cboRBICode.Items.Add("Wholesale and retailing trade services|RB-10.1-S1022")
                cboRBICode.Items.Add("Other Technical Services including scientific/space services|RB-10.1-S1023")
                cboRBICode.Items.Add("Other services not included elsewhere|RB-10.1-S1099")
            ' Position 17 opens with the bare group code RB-11.1 ahead of its S11xx entries.
            Case 17
                cboRBICode.Items.Add("Personal, Cultural \u2013 Recreational services|RB-11.1")
                cboRBICode.Items.Add("Audio-visual and related services like Motion picture and video tape production, distribution and projection services|RB-11.1-S1101")
                cboRBICode.Items.Add("Radio and television production, distribution and transmission services|RB-11.1-S1103")
                cboRBICode.Items.Add("Entertainment services|RB-11.1-S1104")
                cboRBICode.Items.Add("Museums, library and archival services|RB-11.1-S1105")
                cboRBICode.Items.Add("Recreation and sporting activities services|RB-11.1-S1106")
                cboRBICode.Items.Add("Education (e.g. fees for correspondence courses abroad)|RB-11.1-S1107")
                cboRBICode.Items.Add("Health Service (payment towards services received from hospitals, doctors, nurses, paramedical and similar services etc. rendered remotely or on-site)|RB-11.1-S1108")
                cboRBICode.Items.Add("Other Personal, Cultural \u2013 Recreational services|RB-11.1-S1109")
            Case 18
                cboRBICode.Items.Add("Maintenance of Indian embassies abroad|RB-12.1-S1201")
                cboRBICode.Items.Add("Remittances by foreign embassies in India|RB-12.1-S1202")
            Case 19
                cboRBICode.Items.Add("Remittance for family maintenance and savings|RB-13.1-S1301")
                cboRBICode.Items.Add("Remittance towards personal gifts and donations|RB-13.1-S1302")
                cboRBICode.Items.Add("Remittance towards donations to religious and charitable institutions abroad|RB-13.1-S1303")
                cboRBICode.Items.Add("Remittance towards grants and donations to other governments and charitable institutions established by the|RB-13.1-S1304")
                cboRBICode.Items.Add("Contributions/donations by the Government to international institutions|RB-13.1-S1305")
                cboRBICode.Items.Add("Remittance towards payment / refund of taxes|RB-13.1-S1306")
                cboRBICode.Items.Add("Outflows on account of migrant transfers including personal|RB-13.1-S1307")
            Case 20
                cboRBICode.Items.Add("Compensation of employees|RB-14.1-S1401")
                cboRBICode.Items.Add("Remittance towards interest on Non-Resident deposits (FCNR(B)/NR(E)RA, etc.)|RB-14.1-S1402")
                cboRBICode.Items.Add("Remittance towards interest on loans from Non-Residents (ST/MT/LT loans) e.g. External Commercial Borrowings,Trade Credits, etc.|RB-14.1-S1403")
                cboRBICode.Items.Add("Remittance towards interest payment by ADs on their own account (to VOSTRO a/c holders or the OD on NOSTRO a/c.)|RB-14.1-S1405")
                cboRBICode.Items.Add("Remittance of profit by FDI enterprises in India (by branches of foreign companies including bank branches)|RB-14.1-S1408")
                cboRBICode.Items.Add("Remittance of dividends by FDI enterprises in India (other than branches) on equity and investment fund shares|RB-14.1-S1409")
                cboRBICode.Items.Add("Payment of interest by FDI enterprises in India to their Parent company abroad|RB-14.1-S1410")
                cboRBICode.Items.Add("Remittance of interest income on account of Portfolio Investment in India|RB-14.1-S1411")
                cboRBICode.Items.Add("Remittance of dividends on account of Portfolio Investment in India on equity and investment fund shares|RB-14.1-S1412")
            Case 21
                cboRBICode.Items.Add("Refunds / rebates / reduction in invoice value on account of|RB-15.1-S1501")
                cboRBICode.Items.Add("Reversal of wrong entries, refunds of amount remitted for non-Exports|RB-15.1-S1502")
                cboRBICode.Items.Add("Payments by residents for international bidding|RB-15.1-S1503")
                cboRBICode.Items.Add("Notional sales when export bills negotiated/ purchased/ discounted are dishonored/ crystallised/ cancelled and reversed from suspense account|RB-15.1-S1504")
                cboRBICode.Items.Add("Deemed Imports (exports between SEZ, EPZs and Domestic tariff areas)|RB-15.1-S1505")
            Case 22
                cboRBICode.Items.Add("Payments on account of maintenance and repair services rendered for Vessels, ships, boats, warships, etc.|RB-16.1-S1601")
                cboRBICode.Items.Add("Payments on account of maintenance and repair services rendered for aircrafts, space shuttles, rockets, military aircrafts|RB-16.1-S1602")
            ' Position 23 is the last handled position, and its RB-17.1 list has a single entry.
            Case 23
                cboRBICode.Items.Add("Payments for processing of goods|RB-17.1-S1701")
        End Select
    End Sub

    Private Sub cboRemittanceCountry_KeyDown(sender As Object, e As KeyEventArgs) Handles cboRemittanceCountry.KeyDown
        ' Clearing the selection raises SelectedIndexChanged with index -1, which normally locks
        ' and empties txtOtherCountry as well.
        If e.KeyCode = Keys.Delete Then
            cboRemittanceCountry.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboRemittanceCountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRemittanceCountry.SelectedIndexChanged
        ' The last item in the list acts as the "other" choice, so the free-text entry must stay
        ' at the end. For example, with 51 items only index 50 unlocks txtOtherCountry. In the
        ' edge case of an empty list, Count - 1 is -1, so a cleared selection also unlocks the
        ' box.
        If cboRemittanceCountry.SelectedIndex = cboRemittanceCountry.Items.Count - 1 Then
            txtOtherCountry.ReadOnly = False
        Else
            ' Clearing the text whenever a listed country is chosen ensures no leftover free-text
            ' country is kept alongside a real selection.
            txtOtherCountry.ReadOnly = True
            txtOtherCountry.Text = ""
        End If
    End Sub

    Private Sub cboRemittanceCurrency_KeyDown(sender As Object, e As KeyEventArgs) Handles cboRemittanceCurrency.KeyDown
        ' Same Delete-to-clear behaviour as the other lookup combos. It leads into the handler
        ' below with index -1.
        If e.KeyCode = Keys.Delete Then
            cboRemittanceCurrency.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboRemittanceCurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRemittanceCurrency.SelectedIndexChanged
        ' Only the final currency entry unlocks txtOtherCurrency. For example, with 20 currencies,
        ' index 19 unlocks the box and indexes 0 to 18 lock it.
        If cboRemittanceCurrency.SelectedIndex = cboRemittanceCurrency.Items.Count - 1 Then
            txtOtherCurrency.ReadOnly = False
        Else
            txtOtherCurrency.ReadOnly = True
            ' Wiping the text here means switching from "other" back to a listed currency discards
            ' what was typed.
            txtOtherCurrency.Text = ""
        End If
    End Sub

    Private Sub cboRemittanceNameOfBank_KeyDown(sender As Object, e As KeyEventArgs) Handles cboRemittanceNameOfBank.KeyDown
        ' Clearing the bank choice with Delete also locks and empties txtRemittanceOtherBank
        ' through the handler below, unless the list is empty.
        If e.KeyCode = Keys.Delete Then
            cboRemittanceNameOfBank.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboRemittanceNameOfBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRemittanceNameOfBank.SelectedIndexChanged
        ' The last bank entry is the free-text choice, and it is the only one that makes
        ' txtRemittanceOtherBank editable.
        If cboRemittanceNameOfBank.SelectedIndex = cboRemittanceNameOfBank.Items.Count - 1 Then
            txtRemittanceOtherBank.ReadOnly = False
        Else
            txtRemittanceOtherBank.ReadOnly = True
            ' Keeps the bank name unambiguous: either a listed bank is selected or typed text is
            ' present, never both.
            txtRemittanceOtherBank.Text = ""
        End If
    End Sub

    Private Sub cboNatureOfRemittance_KeyDown(sender As Object, e As KeyEventArgs) Handles cboNatureOfRemittance.KeyDown
        ' Clears the nature-of-remittance choice. This combo is separate from
        ' cboNatureOfRemittanceCode and does not touch the RBI code list.
        If e.KeyCode = Keys.Delete Then
            cboNatureOfRemittance.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboNatureOfRemittance_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNatureOfRemittance.SelectedIndexChanged
        ' As with the other lookups, only the last item unlocks txtOtherNatureOfRemittance, and
        ' any other index, including -1 on a non-empty list, locks it.
        If cboNatureOfRemittance.SelectedIndex = cboNatureOfRemittance.Items.Count - 1 Then
            txtOtherNatureOfRemittance.ReadOnly = False
        Else
            txtOtherNatureOfRemittance.ReadOnly = True
            ' Emptying the box when a listed nature is chosen stops an outdated free-text
            ' description from staying on the form.
            txtOtherNatureOfRemittance.Text = ""
        End If
    End Sub

    Private Sub txtAccountantArea_Enter(sender As Object, e As EventArgs) Handles txtAccountantArea.Enter
        txtAccountantArea.SelectAll()
    End Sub

    Private Sub txtAccountantCity_Enter(sender As Object, e As EventArgs) Handles txtAccountantCity.Enter
        txtAccountantCity.SelectAll()
    End Sub

    Private Sub txtAccountantFlat_Enter(sender As Object, e As EventArgs) Handles txtAccountantFlat.Enter
        txtAccountantFlat.SelectAll()
    End Sub

    ''' <summary>
    ''' For the PIN, selecting all lets a full replacement be typed without deleting the old digits
    ''' first.
    ''' </summary>
    Private Sub txtAccountantPIN_Enter(sender As Object, e As EventArgs) Handles txtAccountantPIN.Enter
        txtAccountantPIN.SelectAll()
    End Sub

    Private Sub txtAccountantPremises_Enter(sender As Object, e As EventArgs) Handles txtAccountantPremises.Enter
        txtAccountantPremises.SelectAll()
    End Sub

    Private Sub txtAccountantRoad_Enter(sender As Object, e As EventArgs) Handles txtAccountantRoad.Enter
        txtAccountantRoad.SelectAll()
    End Sub

    ''' <summary>
    ''' For the amount boxes, selecting all on entry stops new digits from being appended to an
    ''' existing figure. For example, typing 5 into a box holding 100 gives 5, not 1005.
    ''' </summary>
    Private Sub txtActualTDS_Enter(sender As Object, e As EventArgs) Handles txtActualTDS.Enter
        txtActualTDS.SelectAll()
    End Sub

    Private Sub txtAmtChargeableToTax_Enter(sender As Object, e As EventArgs) Handles txtAmtChargeableToTax.Enter
        txtAmtChargeableToTax.SelectAll()
    End Sub

    Private Sub txtBasis_Enter(sender As Object, e As EventArgs) Handles txtBasis.Enter
        txtBasis.SelectAll()
    End Sub

    Private Sub txtBeneficiaryArea_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryArea.Enter
        txtBeneficiaryArea.SelectAll()
    End Sub

    Private Sub txtBeneficiaryCity_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryCity.Enter
        txtBeneficiaryCity.SelectAll()
    End Sub

    Private Sub txtBeneficiaryFlat_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryFlat.Enter
        txtBeneficiaryFlat.SelectAll()
    End Sub

    Private Sub txtBeneficiaryName_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryName.Enter
        txtBeneficiaryName.SelectAll()
    End Sub

    Private Sub txtBeneficiaryPremises_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryPremises.Enter
        txtBeneficiaryPremises.SelectAll()
    End Sub

    Private Sub txtBeneficiaryRoad_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryRoad.Enter
        txtBeneficiaryRoad.SelectAll()
    End Sub

    Private Sub txtBeneficiaryState_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryState.Enter
        txtBeneficiaryState.SelectAll()
    End Sub

    Private Sub txtBeneficiaryZIPCode_Enter(sender As Object, e As EventArgs) Handles txtBeneficiaryZIPCode.Enter
        txtBeneficiaryZIPCode.SelectAll()
    End Sub

    Private Sub txtBPBasis_Enter(sender As Object, e As EventArgs) Handles txtBPBasis.Enter
        txtBPBasis.SelectAll()
    End Sub

    Private Sub txtBPIncome_Enter(sender As Object, e As EventArgs) Handles txtBPIncome.Enter
        txtBPIncome.SelectAll()
    End Sub

    Private Sub txtBPReasonDTAA_Enter(sender As Object, e As EventArgs) Handles txtBPReasonDTAA.Enter
        txtBPReasonDTAA.SelectAll()
    End Sub

    ''' <summary>
    ''' Replaces the whole code on retyping, as with the other numbered fields.
    ''' </summary>
    Private Sub txtBSRCode_Enter(sender As Object, e As EventArgs) Handles txtBSRCode.Enter
        txtBSRCode.SelectAll()
    End Sub

    Private Sub txtCertNo_Enter(sender As Object, e As EventArgs) Handles txtCertNo.Enter
        txtCertNo.SelectAll()
    End Sub

    Private Sub txtCGBasis_Enter(sender As Object, e As EventArgs) Handles txtCGBasis.Enter
        txtCGBasis.SelectAll()
    End Sub

    Private Sub txtDTAATAx_Enter(sender As Object, e As EventArgs) Handles txtDTAATAx.Enter
        txtDTAATAx.SelectAll()
    End Sub

    Private Sub txtFirmName_Enter(sender As Object, e As EventArgs) Handles txtFirmName.Enter
        txtFirmName.SelectAll()
    End Sub

    Private Sub txtITSec_Enter(sender As Object, e As EventArgs) Handles txtITSec.Enter
        txtITSec.SelectAll()
    End Sub

    Private Sub txtLeft_Enter(sender As Object, e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    Private Sub txtLTCG_Enter(sender As Object, e As EventArgs) Handles txtLTCG.Enter
        txtLTCG.SelectAll()
    End Sub

    Private Sub txtMembershipNumber_Enter(sender As Object, e As EventArgs) Handles txtMembershipNumber.Enter
        txtMembershipNumber.SelectAll()
    End Sub

    Private Sub txtOSNature_Enter(sender As Object, e As EventArgs) Handles txtOSNature.Enter
        txtOSNature.SelectAll()
    End Sub

    Private Sub txtOSRate_Enter(sender As Object, e As EventArgs) Handles txtOSRate.Enter
        txtOSRate.SelectAll()
    End Sub

    Private Sub txtOSReason_Enter(sender As Object, e As EventArgs) Handles txtOSReason.Enter
        txtOSReason.SelectAll()
    End Sub

    ''' <summary>
    ''' A TextBox still allows selection while ReadOnly, so entering the locked "other" box still
    ''' highlights its text, though it cannot be edited until the last list item is chosen.
    ''' </summary>
    Private Sub txtOtherCountry_Enter(sender As Object, e As EventArgs) Handles txtOtherCountry.Enter
        txtOtherCountry.SelectAll()
    End Sub

    ''' <summary>
    ''' Same as the country box: selection works whether or not the box is currently unlocked by
    ''' cboRemittanceCurrency.
    ''' </summary>
    Private Sub txtOtherCurrency_Enter(sender As Object, e As EventArgs) Handles txtOtherCurrency.Enter
        txtOtherCurrency.SelectAll()
    End Sub

    Private Sub txtOtherNatureOfRemittance_Enter(sender As Object, e As EventArgs) Handles txtOtherNatureOfRemittance.Enter
        txtOtherNatureOfRemittance.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting all avoids mixing an old and a new identifier in one box.
    ''' </summary>
    Private Sub txtPANTAN_Enter(sender As Object, e As EventArgs) Handles txtPANTAN.Enter
        txtPANTAN.SelectAll()
    End Sub

    Private Sub txtRate_Enter(sender As Object, e As EventArgs) Handles txtRate.Enter
        txtRate.SelectAll()
    End Sub

    Private Sub txtReasonTaxability_Enter(sender As Object, e As EventArgs) Handles txtReasonTaxability.Enter
        txtReasonTaxability.SelectAll()
    End Sub

    Private Sub txtRegistrationNumber_Enter(sender As Object, e As EventArgs) Handles txtRegistrationNumber.Enter
        txtRegistrationNumber.SelectAll()
    End Sub

    Private Sub txtRelDTAA_Enter(sender As Object, e As EventArgs) Handles txtRelDTAA.Enter
        txtRelDTAA.SelectAll()
    End Sub

    Private Sub txtRemittanceAmountPayableForeign_Enter(sender As Object, e As EventArgs) Handles txtRemittanceAmountPayableForeign.Enter
        txtRemittanceAmountPayableForeign.SelectAll()
    End Sub

    ''' <summary>
    ''' With the whole INR amount selected, typing a fresh figure replaces it in one step, matching
    ''' the foreign-amount box above.
    ''' </summary>
    Private Sub txtRemittanceAmountPayableINR_Enter(sender As Object, e As EventArgs) Handles txtRemittanceAmountPayableINR.Enter
        txtRemittanceAmountPayableINR.SelectAll()
    End Sub

    Private Sub txtRemittanceBranchOfBank_Enter(sender As Object, e As EventArgs) Handles txtRemittanceBranchOfBank.Enter
        txtRemittanceBranchOfBank.SelectAll()
    End Sub

    ''' <summary>
    ''' This box is editable only while the last bank item is selected, but selection on entry
    ''' happens either way.
    ''' </summary>
    Private Sub txtRemittanceOtherBank_Enter(sender As Object, e As EventArgs) Handles txtRemittanceOtherBank.Enter
        txtRemittanceOtherBank.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting the whole remitter name on entry lets a different name be typed over it without
    ''' first clearing the field.
    ''' </summary>
    Private Sub txtRemitterName_Enter(sender As Object, e As EventArgs) Handles txtRemitterName.Enter
        txtRemitterName.SelectAll()
    End Sub

End Class
