' Holds application-wide state as public module fields: setting DataSets, SQL Server and MySQL
' connection objects, license and registration values, feature flags, year lists and fixed lists
' of investment and deduction names. The fields are initialised when the module is first used, so
' the DataSets and connections exist but are empty and unopened until other code fills them. A few
' helpers sit alongside them: a thread-blocking sleep, a builder for the key/value settings table,
' a COM release routine, and a pair of routines that enlarge and restore a control's height. The
' settings table exists in dsApplicationSetting only after CreateApplicationSetting has run.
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

    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds; the Long argument is narrowed with
    ''' CInt, so a value above Integer.MaxValue raises an OverflowException instead of sleeping.
    ''' </summary>
    Private Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub

    Public lnMaxNumberOfTransactionSupportInETDSCorporate As Long = 200000

    Public dsApplicationSetting As DataSet = New DataSet
    Public dsUpdateSetting As DataSet = New DataSet
    ''' <summary>
    ''' Both connection objects start with no connection string and closed, so they must be given
    ''' one and opened before any command runs against them.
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
        ''' Every name is wrapped in single quotes and the names are separated by commas inside one
        ''' string; a new entry has to keep that quoting so the list stays uniform.
        ''' </summary>
        Public strFixListInvestment As String = "'Life Insurance Premia','Public Provident Fund','Statutory Provident Fund','Recognised Provident Fund','National Saving Certificate','Accrued Interest on NSC','House Loan Repayment (HBA)','Unit Linked Insurance Plan','Group Insurance Scheme','IDBI Bonds','ICICI Bonds','Deferred Annuity Scheme','Approved Superannuation Fund','Tuition Fees','Post Office Saving Bank (CTD)','Eligible Equity Shares or Debentures','Units of Approved Mutual Fund','Central Government Security','Deposit Scheme by Central Government','Infrastructure Bonds','Contribution to Pension Funds u/s 80CCC','Employees Contribution to New Pension Scheme u/s 80CCD(1)','Employer Contribution to New Pension Scheme u/s 80CCD(2)','Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD','Contribution by the Central Govt. to Pension Scheme u/s 80CCD','Other (Specify)'"
        Public IsShortcutForNewYearCreated As String = ""


        Public cboDeduction As New ComboBoxCellType
        ''' <summary>
        ''' Uses the same single-quoted, comma-separated format as the investment list, but one name
        ''' itself contains a comma ("..., etc"), so a plain split on commas would cut that entry in
        ''' two.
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
    ''' These two lists run newest first and correspond by index: the financial year is written with
    ''' both years in full, and the assessment year is one year later in short form, e.g. index 0
    ''' pairs 2026-2027 with 2027-28.
    ''' </summary>
    Public strFYList() As String = {"2026-2027", "2025-2026"}
    Public strAYList() As String = {"2027-28", "2026-27"}
    ''' <summary>
    ''' Unlike the two lists above, this one runs oldest first and writes both years in full
    ''' four-digit form.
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
        ''' Builds an empty two-column key/value table and adds it to dsApplicationSetting; columns
        ''' created without a type default to String. A second call throws a DuplicateNameException
        ''' because the DataSet already holds a table with that name.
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
        ''' Releases a COM wrapper through the interop marshaller. A non-COM object makes
        ''' ReleaseComObject throw, and that exception is caught so the routine never raises an
        ''' error; a garbage collection is forced in every case through Finally.
        ''' </summary>
        Public Sub ReleaseObject(ByVal obj As Object)
            Try
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
                obj = Nothing
            Catch ex As Exception
                obj = Nothing
            Finally
                GC.Collect()
            End Try
        End Sub
        ''' <summary>
        ''' Triples the control's height and brings it in front of overlapping siblings. Val turns
        ''' the Integer height into a Double, and the product is converted back to Integer on
        ''' assignment, e.g. 150 becomes 450.
        ''' </summary>
        Public Sub MaximiseSpread(ByVal sprActiveCintrol As Control)
            sprActiveCintrol.Height = (Val(sprActiveCintrol.Height) * 3)
            sprActiveCintrol.BringToFront()
        End Sub

        ''' <summary>
        ''' Reverses MaximiseSpread by dividing the height by three, e.g. 450 back to 150. The
        ''' quotient is rounded to an Integer, so a height that is not a multiple of three (say 100)
        ''' becomes 33 and is not restored exactly by a later tripling. The z-order set by
        ''' BringToFront is left unchanged.
        ''' </summary>
        Public Sub MinimisedSprad(ByVal sprActiveCintrol As Control)
            sprActiveCintrol.Height = (Val(sprActiveCintrol.Height) / 3)
        End Sub


#End Region
End Module
