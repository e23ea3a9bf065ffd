Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports ICSharpCode.SharpZipLib.Zip
Imports System

Imports TaxProUpdate.Module1
Imports System.Data
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Data.SqlClient
Imports System.Security
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions
Imports System.Web


Partial Module GalreRen_TDS

#Region "Variables"

    Private Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub

    ''' <summary>
    ''' This is a mutable Public field rather than a Const, so any code can change the limit at run
    ''' time.
    ''' </summary>
    Public lnMaxNumberOfTransactionSupportInETDSCorporate As Long = 200000

    Public dsApplicationSetting As DataSet = New DataSet
    Public dsUpdateSetting As DataSet = New DataSet
    ''' <summary>
    ''' Both connection objects are created at startup without a connection string and are not
    ''' opened here. blnIsMySql starts as False.
    ''' </summary>
    Public cnTPTDS As SqlConnection = New SqlConnection
    Public cnTPTDSMySql As MySqlConnection = New MySqlConnection
    Public blnIsMySql As Boolean = False
    Public strSharedFolderPath As String = ""
    Public TaxProToolEnabled As Integer
    Public TracesToolEnabled As Integer
        Public activeSpread As Control
    Public strTaxYear As String
    Public PopupMsg As String
    Public PopupLink As String
    Public ScrollingMsg As String
    Public fileRenameName As String
        Public cboInvestment As New ComboBoxCellType
        ''' <summary>
        ''' Same quoted, comma-separated format as strFixListDeduction. No entry here may contain a
        ''' single quote, or the list format breaks.
        ''' </summary>
        Public strFixListInvestment As String = "'Life Insurance Premia','Public Provident Fund','Statutory Provident Fund','Recognised Provident Fund','National Saving Certificate','Accrued Interest on NSC','House Loan Repayment (HBA)','Unit Linked Insurance Plan','Group Insurance Scheme','IDBI Bonds','ICICI Bonds','Deferred Annuity Scheme','Approved Superannuation Fund','Tuition Fees','Post Office Saving Bank (CTD)','Eligible Equity Shares or Debentures','Units of Approved Mutual Fund','Central Government Security','Deposit Scheme by Central Government','Infrastructure Bonds','Contribution to Pension Funds u/s 80CCC','Employees Contribution to New Pension Scheme u/s 80CCD(1)','Employer Contribution to New Pension Scheme u/s 80CCD(2)','Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD','Contribution by the Central Govt. to Pension Scheme u/s 80CCD','Other (Specify)'"
        Public IsShortcutForNewYearCreated As String = ""


        Public cboDeduction As New ComboBoxCellType
        ''' <summary>
        ''' Entries are single-quoted and comma-separated, and some contain commas inside the
        ''' quotes, for example "Donations to Certain Funds, Charitable Institutions". Splitting
        ''' this list must honour the quotes, and an entry must not itself contain a single quote.
        ''' </summary>
        Public strFixListDeduction As String = "'Mediclaim Insurance Premium','Maintenance & Treatment of Handicapped Dependent','Medical Treatment of Specified Disease','Repayment of Loan for Higher Education','Donations for Scientific Research or Rural Development','Permanent Physical Disability','Profits from industrial undertakings engaged in Infrastructure development, etc','Profits from industrial undertakings other than Infrastructure development','Royalty income of aurthors of books other than text books','Royalty on patents','Interest on Investments & Deposites','Rent Paid for Residential Accomodtion','Donations to Certain Funds, Charitable Institutions','Donation to Political Party or an Electoral Trust','Other Deduction under Chapter VIA','Interest on deposits in saving account.','Deductions on Home Loan Interest for First Time Home Owners','Additional contribution to NPS u/s 80CCD(1B)','Exemption of interest from banks, post office (senior citizens)'"
        Public strBlockLicenseTPCRN As String = ""
        Public ApiProductName As String = "TaxPro e-TDS"
        Public blnLicenseBlocked As Boolean = False
        Public strRegisteredFreeUser As String = ""
        Public strRegisteredMobileNo As String = ""
        Public strRegisteredEmailID As String = ""
        Public strLastOTPReceived As String = ""
        Public strLicenseLocation As String = ""
        Public blnDonotLoadAssesseeList As Boolean = False

    Public strCurrentFinancialYear As String
    Public strPreviousFinancialYear As String
        Public blnCallFromReturnDetails As Boolean = False

    ''' <summary>
    ''' Financial years use "yyyy-yyyy" while assessment years use "yyyy-yy". The newest year comes
    ''' first in each array.
    ''' </summary>
    Public strFYList() As String = {"2026-2027"}
    ''' <summary>
    ''' Each assessment year is one year after its financial year, so financial year 2026-2027 pairs
    ''' with assessment year 2027-28.
    ''' </summary>
    Public strAYList() As String = {"2027-28", "2026-27"}
    ''' <summary>
    ''' Challan assessment years use the four-digit "yyyy-yyyy" form, unlike strAYList, so the two
    ''' lists cannot be compared directly as text.
    ''' </summary>
    Public strChallanAY() As String = {"2026-2027", "2027-2028"}

    Public blnForm24QSalAddColumnNotApplicable As Boolean
    Public blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth As Boolean
    Public blnProfileUpdated As Boolean
    Public blnTANRegistrationOnEFiling As Boolean
    Public strInvestment() As String
    Public strDeduction() As String
    Public blnLoginSuccess As Boolean
    Public blnChromeNothing As Boolean
    Public blnUpdateManually As Boolean
    Public blnDeletePermission As Boolean
    Public strDeletePassword As String
    Public strAccessLevel As String
    Public strAppLoginUserName As String
    Public strMarkInvalidPANList As String
    Public blnEnablePasswordSecurity As Boolean
    Public bln24QSalAnnexColAftRebateNotApplicable As Boolean
    Public blnAlwaysLoadChallanWiseData As Boolean
    Public blnExitFromExitButton As Boolean
    Public blnRememberSMSUserID As Boolean
    Public blnRememberSMSPassword As Boolean
    Public strOnlineVersion As String
    Public strSWversion As String
    Public strUpdateLink As String
    Public strAutoUpdateLink As String
    Public strNewChangeLink As String
    Public strSMSMobileNumbers As String
    Public strMobileNumbers As String
    Public strUpdateMsg As String
    Public strDefaultMsg As String
    Public strDefaultLinkDescription As String
    Public strDefaultLink As String
    Public TaxProUtility As TPITTDSTools.TaxProTools
    Public strCnTaxProiConnect As String
    Public blnAskForBackup As Boolean
    Public blnPrintFileNo As Boolean
    Public blnAlwaysDoPANVerification As Boolean
    Public blnRoundTDS As Boolean
    Public blnAlwaysLoadPreviousFY As Boolean
    Public blnUseMobile1ForSMS As Boolean
    Public blnUseMobile2ForSMS As Boolean
    Public blnShowNewAssesseeInTPIT As Boolean
    Public strSiteKey As String
    Public LicenseType As License_Type
    Public LicenseProduct As License_Product
    Public LicenseAY As String
    Public LicenseFY As String
    Public LicenseTPCRN As String
    Public strStoredSiteKey As String
    Public strComputerName As String
    Public blnDownload16A As Boolean
    Public blnTANRegistration As Boolean
    Public blnDirectDownloadConsolidateFile As Boolean
    Public blnDownload27D As Boolean
    Public blnDownloadJustificationReport As Boolean
    Public blnDownloadConsolidateFile As Boolean
    Public blnDownload16 As Boolean
    Public blnDownloadFile As Boolean
    Public blnETDSStandard As Boolean
    Public blnETDSProfessional As Boolean
    Public blnETDSCorporate As Boolean
    Public IsLicenseBlocked As Boolean
    Public IsLicenseMultiuser As Boolean
    Public strRegConnectionString As String
    Public strSQLServerName As String
    Public intInstallationType As Short
    Public intAuthenticationMode As Short
    Public strUserID As String
    Public strPassword As String
    Public strSMSUserID As String
    Public strSMSPassword As String
    Public strSMSHostName As String
    Public strAssesseeName As String
    Public lnAssesseeNo As Long
    Public blnCancelprinting As Boolean
    Public strMySQLDBname As String
    ''' <summary>
    ''' These values are text, not numbers; compare them as strings.
    ''' </summary>
    Public Const FVUVersion As String = "1.2"
    Public Const FVUVersionPrev As String = "1.1"
    Public Const FVULevel As String = "0"
    Public Const FVUPaperReturn As String = "0"
    Public blnUseJarFile As Boolean
    Public blnClient As Boolean
    Public blnNoTheme As Boolean
    Public blnUpdateSW As Boolean
    Public strWebbrowser As String
    Public LicenseUserId As String
    Public LicenseSiteKey As String
    Public LicenseProductName As String
    Public LicenseSiteKeyComputerName As String
    Public LicenseLocation As String
    Public LicensePWD As String

        ''' <summary>
        ''' Adds an empty "ApplicationSetting" table with KeyName and KeyValue columns, both String
        ''' by default, to the shared settings DataSet. Table names in a DataSet must be unique, so
        ''' a second call throws DuplicateNameException.
        ''' </summary>
        Public Sub CreateApplicationSetting()
            Dim dt As New DataTable("ApplicationSetting")
            Dim dc As DataColumn
            dc = New DataColumn("KeyName")
            dt.Columns.Add(dc)

            dc = New DataColumn("KeyValue")
            dt.Columns.Add(dc)

            dsApplicationSetting.Tables.Add(dt)
        End Sub
        ''' <summary>
        ''' Releases one runtime-callable-wrapper reference to obj. Any exception, such as passing a
        ''' non-COM object, is swallowed, so a failed release is silent.
        ''' </summary>
        Public Sub ReleaseObject(ByVal obj As Object)
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
                ' obj is passed ByVal, so clearing it here affects only this local copy and not
                ' the caller's variable.
                obj = Nothing
            Catch ex As Exception
                obj = Nothing
            Finally
                ' Runs whether or not the release succeeded, so every call forces a full
                ' collection.
                GC.Collect()
            End Try
        End Sub
        ''' <summary>
        ''' Enlarges the control to three times its height and raises it above overlapping siblings.
        ''' Pair each call with MinimisedSprad so the sizes stay balanced.
        ''' </summary>
        Public Sub MaximiseSpread(ByVal sprActiveCintrol As Control)
            ' A round trip is exact only from this side: 100 becomes 300 here and 100 again in
            ' MinimisedSprad.
            sprActiveCintrol.Height = (Val(sprActiveCintrol.Height) * 3)
            sprActiveCintrol.BringToFront()
        End Sub

        Public Sub MinimisedSprad(ByVal sprActiveCintrol As Control)
            ' Height is an Integer, so the quotient is rounded. Shrinking first loses height: 100
            ' becomes 33 here and 99 after MaximiseSpread. A size limit or layout change between
            ' the two calls also stops the original height from coming back.
            sprActiveCintrol.Height = (Val(sprActiveCintrol.Height) / 3)
        End Sub

    ''' <summary>
    ''' Maps a country name to its code; returns "" when the name is not in the table, so callers
    ''' must treat "" as not found. A Nothing argument throws on Trim rather than returning "".
    ''' </summary>
    Public Function EncodeCountryName(ByVal strName As String) As String
        ' Static, so the table is built once, on the first call, and reused after that. The
        ' comparer ignores case, so "india" and "INDIA" both give "113". Keys that differ only by
        ' case count as duplicates, and a duplicate key throws ArgumentException on that first
        ' call.
        Static dictCountryName As Dictionary(Of String, String) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"AFGHANISTAN", "1"},
            {"AKROTIRI", "2"},
            {"ALBANIA", "3"},
            {"ALGERIA", "4"},
            {"AMERICAN SAMOA", "5"},
            {"ANDORRA", "6"},
            {"ANGOLA", "7"},
            {"ANGUILLA", "8"},
            {"ANTARCTICA", "9"},
            {"ANTIGUA AND BARBUDA", "10"},
            {"ARGENTINA", "11"},
            {"ARMENIA", "12"},
            {"ARUBA", "13"},
            {"ASHMORE AND CARTIER ISLANDS", "14"},
            {"AUSTRALIA", "15"},
            {"AUSTRIA", "16"},
            {"AZERBAIJAN", "17"},
            {"BAHRAIN", "18"},
            {"BAILIWICK OF GUERNSEY", "19"},
            {"BAILIWICK OF JERSEY", "20"},
            {"BAKER ISLAND", "21"},
            {"BANGLADESH", "22"},
            {"BARBADOS", "23"},
            {"BELARUS", "24"},
            {"BELGIUM", "25"},
            {"BELIZE", "26"},
            {"BENIN PORTO", "27"},
            {"BERMUDA", "28"},
            {"BHUTAN", "29"},
            {"BOLIVIA", "30"},
            {"BOSNIAAND HERZEGOVINA", "31"},
            {"BOTSWANA", "32"},
            {"BOUVET ISLAND", "33"},
            {"BRAZIL", "34"},
            {"BRITISH INDIAN OCEAN TERRITORY", "35"},
            {"BRUNEI", "36"},
            {"BULGARIA", "37"},
            {"BURKINA FASO", "38"},
            {"BURUNDI", "39"},
            {"CAMBODIA", "40"},
            {"CAMEROON", "41"},
            {"CANADA", "42"},
            {"CAPE VERDE", "43"},
            {"CAYMAN ISLANDS", "44"},
            {"CENTRAL AFRICAN REPUBLIC", "45"},
            {"CHAD", "46"},
            {"CHILE", "47"},
            {"CHINA", "48"},
            {"CHRISTMAS ISLAND", "49"},
            {"CLIPPERTON ISLAND", "50"},
            {"COCOS (KEELING) ISLANDS", "51"},
            {"COLOMBIA", "52"},
            {"COMMONWEALTH OF PUERTO RICO", "53"},
            {"COMMONWEALTH OF THE NORTHERN MARIANA ISLANDS", "54"},
            {"COMOROS", "55"},
            {"CONGO,DEMOCRATIC REPUBLIC OF THE", "56"},
            {"CONGO,REPUBLIC OF THE", "57"},
            {"COOK ISLANDS", "58"},
            {"CORAL SEA ISLANDS", "59"},
            {"CORAL SEA ISLANDS TERRITORY", "60"},
            {"COSTA RICA", "61"},
            {"COTE D'IVOIRE", "62"},
            {"CROATIA", "63"},
            {"CUBA", "64"},
            {"CYPRUS", "65"},
            {"CZECH REPUBLIC", "66"},
            {"DENMARK", "67"},
            {"DEPARTMENTAL COLLECTIVITY OF MAYOTTE", "68"},
            {"DHEKELIA", "69"},
            {"DJIBOUTI", "70"},
            {"DOMINICA", "71"},
            {"DOMINICAN REPUBLIC", "72"},
            {"EAST TIMOR (TIMORLASTE)", "73"},
            {"ECUADOR", "74"},
            {"EGYPT", "75"},
            {"ELSALVADOR", "76"},
            {"EQUATORIAL GUINEA", "77"},
            {"ERITREA", "78"},
            {"ESTONIA", "79"},
            {"ETHIOPIA", "80"},
            {"FALKLAND ISLANDS (ISLAS MALVINAS)", "81"},
            {"FAROE ISLANDS", "82"},
            {"FIJI", "83"},
            {"FINLAND", "84"},
            {"FRANCE", "85"},
            {"FRENCH GUIANA", "86"},
            {"FRENCH POLYNESIA", "87"},
            {"FRENCH SOUTHERN ISLANDS", "88"},
            {"GABON", "89"},
            {"GEORGIA", "90"},
            {"GERMANY", "91"},
            {"GEURNSEY", "92"},
            {"GHANA", "93"},
            {"GIBRALTAR", "94"},
            {"GREECE", "95"},
            {"GREENLAND", "96"},
            {"GRENADA", "97"},
            {"GUADELOUPE", "98"},
            {"GUAM", "100"},
            {"GUATEMALA", "101"},
            {"GUERNSEY", "102"},
            {"GUINEA", "103"},
            {"GUINEABISSAU", "104"},
            {"GUYANA", "105"},
            {"HAITI", "106"},
            {"HEARD ISLAND AND MCDONALD ISLANDS", "107"},
            {"HONDURAS", "108"},
            {"HONG KONG", "109"},
            {"HOWLAND ISLAND", "110"},
            {"HUNGARY", "111"},
            {"ICELAND", "112"},
            {"INDIA", "113"},
            {"INDONESIA", "114"},
            {"IRAN", "115"},
            {"IRAQ", "116"},
            {"IRELAND", "117"},
            {"ISLE OF MAN", "118"},
            {"ISRAEL", "119"},
            {"ITALY", "120"},
            {"JAMAICA", "121"},
            {"JAN MAYEN", "122"},
            {"JAPAN", "123"},
            {"JARVIS ISLAND", "124"},
            {"JERSEY", "125"},
            {"JOHNSTON ATOLL", "126"},
            {"JORDAN", "127"},
            {"KAZAKHSTAN", "128"},
            {"KENYA", "129"},
            {"KINGMAN REEF", "130"},
            {"KIRIBATI", "131"},
            {"KOREA, NORTH", "132"},
            {"KOREA, SOUTH", "133"},
            {"KOSOVO", "134"},
            {"KUWAIT", "135"},
            {"KYRGYZSTAN", "136"},
            {"LAOS", "137"},
            {"LATVIA", "138"},
            {"LEBANON", "139"},
            {"LESOTHO", "140"},
            {"LIBERIA", "141"},
            {"LIBYA", "142"},
            {"LIECHTENSTEIN", "143"},
            {"LITHUANIA", "144"},
            {"LUXEMBOURG", "145"},
            {"MACAU", "146"},
            {"MACEDONIA", "147"},
            {"MADAGASCAR", "148"},
            {"MALAWI", "149"},
            {"MALAYSIA", "150"},
            {"MALAYSIA (LABUAN)", "151"},
            {"MALDIVES", "152"},
            {"MALI", "153"},
            {"MALTA", "154"},
            {"MARSHALLISLANDS", "155"},
            {"MARTINIQUE", "156"},
            {"MAURITANIA", "157"},
            {"MAURITIUS", "158"},
            {"MAYOTTE", "159"},
            {"UNITED MEXICAN STATES", "160"},
            {"MICRONESIA, FEDERATED STATES OF", "161"},
            {"MIDWAY ISLANDS", "162"},
            {"MOLDOVA", "163"},
            {"MONACO", "164"},
            {"MONGOLIA", "165"},
            {"MONTENEGRO", "166"},
            {"MONTSERRAT", "167"},
            {"MOROCCO", "168"},
            {"MOZAMBIQUE", "169"},
            {"MYANMAR (BURMA)", "170"},
            {"NAMIBIA", "171"},
            {"NAURU", "172"},
            {"NAVASSA ISLAND", "173"},
            {"NEPAL", "174"},
            {"NETHERLANDS", "175"},
            {"NETHERLANDS ANTILLES", "176"},
            {"NEW CALEDONIA", "177"},
            {"NEWZEALAND", "178"},
            {"NICARAGUA", "179"},
            {"NIGER", "180"},
            {"NIGERIA", "181"},
            {"NIUE", "182"},
            {"NORFOLK ISLAND", "183"},
            {"NORTHERN MARIANA ISLANDS", "184"},
            {"NORWAY", "185"},
            {"OMAN", "186"},
            {"PAKISTAN", "187"},
            {"PALAU", "188"},
            {"PALMYRA ATOLL", "189"},
            {"PANAMA", "190"},
            {"PAPUA NEW GUINEA", "191"},
            {"PARACEL ISLANDS", "192"},
            {"PARAGUAY", "193"},
            {"PERU", "194"},
            {"PHILIPPINES", "195"},
            {"PITCAIRN ISLANDS", "196"},
            {"PITCAIRN, HENDERSON, DUCIE, AND OENO ISLANDS", "197"},
            {"POLAND", "198"},
            {"PORTUGAL", "199"},
            {"PUERTO RICO", "200"},
            {"QATAR", "201"},
            {"REUNION", "202"},
            {"ROMANIA", "203"},
            {"RUSSIA", "204"},
            {"RWANDA", "205"},
            {"SAINT BARTHELEMY", "206"},
            {"SAINT HELENA", "207"},
            {"SAINT KITTS AND NEVIS", "208"},
            {"SAINT LUCIA", "209"},
            {"SAINT MARTIN", "210"},
            {"SAINT PIERRE AND MIQUELON", "211"},
            {"SAINT VINCENT AND THE GRENADINES", "212"},
            {"SAMOA", "213"},
            {"SANMARINO", "214"},
            {"SAO TOME AND PRINCIPE", "215"},
            {"SAUDI ARABIA", "216"},
            {"SENEGAL", "217"},
            {"SERBIA", "218"},
            {"SEYCHELLES", "219"},
            {"SIERRA LEONE", "220"},
            {"SINGAPORE", "221"},
            {"SLOVAKIA", "222"},
            {"SLOVENIA", "223"},
            {"SOLOMON ISLANDS", "224"},
            {"SOMALIA", "225"},
            {"SOUTH AFRICA", "226"},
            {"SOUTH GEORGIA AND SOUTH SANDWICH ISLANDS", "227"},
            {"SPRATLY ISLANDS", "228"},
            {"SPAIN", "229"},
            {"SRI LANKA", "230"},
            {"ST. VINCENT & GRENADINES", "231"},
            {"SUDAN", "232"},
            {"SURINAME", "233"},
            {"SVALBARD", "234"},
            {"SWAZILAND", "235"},
            {"SWEDEN", "236"},
            {"SWITZERLAND", "237"},
            {"SYRIA", "238"},
            {"TAIWAN", "239"},
            {"TAJIKISTAN", "240"},
            {"TANZANIA", "241"},
            {"TERRITORIAL COLLECTIVITY OF ST. PIERRE & MIQUELON", "242"},
            {"TERRITORY OF AMERICAN SAMOA", "243"},
            {"TERRITORY OF ASHMORE AND CARTIER ISLANDS", "244"},
            {"TERRITORY OF CHRISTMAS ISLAND", "245"},
            {"TERRITORY OF COCOS (KEELING) ISLANDS", "246"},
            {"TERRITORY OF GUAM", "247"},
            {"TERRITORY OF HEARD ISLAND & MCDONALD ISLANDS", "248"},
            {"TERRITORY OF NORFOLK ISLAND", "249"},
            {"THAILAND", "250"},
            {"THE BAHAMAS", "251"},
            {"THE GAMBIA", "252"},
            {"TOGO", "253"},
            {"TOKELAU", "254"},
            {"TONGA", "255"},
            {"TRINIDAD AND TOBAGO", "256"},
            {"TUNISIA", "257"},
            {"TURKEY", "258"},
            {"TURKMENISTAN", "259"},
            {"TURKS AND CAICOS ISLANDS", "260"},
            {"TUVALU", "261"},
            {"UGANDA", "262"},
            {"UKRAINE", "263"},
            {"UNITED ARAB EMIRATES", "264"},
            {"UNITED KINGDOM", "265"},
            {"UNITED STATES VIRGIN ISLANDS", "266"},
            {"UNITED STATES OF AMERICA", "267"},
            {"URUGUAY", "268"},
            {"UZBEKISTAN", "269"},
            {"VANUATU", "270"},
            {"VATICAN CITY (HOLYSEE)", "271"},
            {"VENEZUELA", "272"},
            {"VIETNAM", "273"},
            {"VIRGIN ISLANDS, BRITISH", "274"},
            {"VIRGIN ISLANDS, U.S.", "275"},
            {"WAKE ISLAND", "276"},
            {"WALLIS AND FUTUNA", "277"},
            {"WESTERN SAHARA", "278"},
            {"YEMEN", "279"},
            {"ZAMBIA", "280"},
            {"ZIMBABWE", "281"},
            {"COMBODIA", "282"},
            {"CONGO", "283"},
            {"IVORY COAST", "284"},
            {"WEST INDIES", "285"},
            {"BRITISH VIRGIN ISLANDS", "286"}
        }

        ' Only the surrounding blanks are trimmed and the match is otherwise exact, so a variant
        ' spelling or inner spacing needs its own key. The codes are not contiguous: no entry maps
        ' to "99".
        If dictCountryName.ContainsKey(strName.Trim) Then
            Return dictCountryName(strName.Trim)
        Else
            Return ""
        End If

    End Function

#End Region
End Module
