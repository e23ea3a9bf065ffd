' Holds the program's shared state as public module fields, together with a few helpers that use
' it. The state covers settings flags, license details, login and SMS credentials, two database
' connection objects, the current assessee and fixed year lists. Settings are key/value rows in
' dsApplicationSetting: CreateApplicationSetting must build the table before
' AddUpdateApplicationSetting inserts or updates a key and rewrites the whole set to XML.
' AmtToWords splits an amount into crore, lakh, thousand, hundred and unit groups, and the
' recursive AmtPartToWords turns each group into words. Other helpers export the current report to
' PDF by way of a Word file, and fill a reporting-portal login page in a browser from stored form
' login details.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.ComponentModel
Imports System.Security.Principal
Imports ObtaNex.GalreRen_TDS
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Win32

Partial Module GalreRen_TDS

    Public PopupMsg, PopupLink, ScrollingMsg, fileRenameName As String
    Public strCurrentFinancialYear As String
    Public strPreviousFinancialYear As String
    Public blnForm24QSalAddColumnNotApplicable, blnDoNotConsiderInterestMonthInCaseOfLastDateOfMonth, blnProfileUpdated As Boolean
    Public blnTANRegistrationOnEFiling As Boolean
    Public strInvestment() As String
    Public strDeduction() As String
    Public blnLoginSuccess As Boolean
    Public blnChromeNothing As Boolean
    Public blnDeletePermission As Boolean
    Public strDeletePassword As String
    Public strAccessLevel As String
    Public strAppLoginUserName As String
    Public strMarkInvalidPANList As String
    Public blnEnablePasswordSecurity, bln24QSalAnnexColAftRebateNotApplicable As Boolean
    Public blnAlwaysLoadChallanWiseData As Boolean
    Public blnExitFromExitButton As Boolean
    Public blnRememberSMSUserID As Boolean
    Public blnRememberSMSPassword As Boolean
    Public strOnlineVersion As String
    Public strSWversion As String
    Public strUpdateLink, strAutoUpdateLink, strNewChangeLink As String
    Public strSMSMobileNumbers As String
    Public strMobileNumbers As String
    Public strUpdateMsg, strDefaultMsg, strDefaultLinkDescription, strDefaultLink, strCnTaxProiConnect As String
    Public blnAskForBackup As Boolean
    Public blnPrintFileNo As Boolean
    Public blnAlwaysDoPANVerification As Boolean
    Public blnRoundTDS As Boolean
    Public blnAlwaysLoadPreviousFY As Boolean
    Public blnUseMobile1ForSMS As Boolean
    Public blnUseMobile2ForSMS As Boolean
    Public blnShowNewAssesseeInTPIT As Boolean
    Public ApiProductName As String = "GalreRen e-TDS"
    Public strSiteKey As String

    Public LicenseType As License_Type
    Public LicenseProduct As License_Product
    Public LicenseAY As String
    Public LicenseFY As String
    Public LicenseTPCRN As String
    Public strStoredSiteKey, strComputerName As String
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
    Public blnDonotLoadAssesseeList As Boolean = False
    Public blnCallFromReturnDetails As Boolean = False
    Public IsLicenseBlocked As Boolean
    Public IsLicenseMultiuser As Boolean
    Public strRegConnectionString As String
    Public dsApplicationSetting As New DataSet
    Public dsUpdateSetting As New DataSet
    Public strRegisteredFreeUser As String = ""
    Public strRegisteredMobileNo As String = ""
    Public strRegisteredEmailID As String = ""
    Public blnLicenseBlocked As Boolean = False
    Public strLastOTPReceived As String = ""
    Public strSQLServerName As String
    Public intInstallationType As Short
    Public intAuthenticationMode As Short
    Public strUserID As String
    Public strPassword As String
    Public strSMSUserID As String
    Public strSMSPassword As String
    Public strSMSHostName As String

    ''' <summary>
    ''' One connection object for SQL Server and one for MySQL are kept side by side, and blnIsMySql
    ''' starts as False.
    ''' </summary>
    Public cnTPTDS As New SqlConnection
    Public cnTPTDSMySql As New MySqlConnection
    Public blnIsMySql As Boolean = False

    ''' <summary>
    ''' lnAssesseeNo is the key LoginReportingPortalByChrome uses to find the stored login row for
    ''' the current assessee.
    ''' </summary>
    Public strAssesseeName As String
    Public lnAssesseeNo As Long
    Public blnCancelprinting As Boolean
    Public strMySQLDBname As String
    Public strSharedFolderPath As String = ""
    Public IsShortcutForNewYearCreated As String = ""

    ''' <summary>
    ''' Wraps Thread.Sleep; the Long argument is narrowed to Integer, so it must stay within the
    ''' Integer range.
    ''' </summary>
    Private Sub Sleep(ByVal dwMilliseconds As Long)
        System.Threading.Thread.Sleep(CInt(dwMilliseconds))
    End Sub

    Public Const FVUVersion As String = "9.5"
    Public Const FVUVersionPrev As String = "9.4"
    Public Const FVULevel As String = "0"
    Public Const FVUPaperReturn As String = "0"
    Public blnUseJarFile As Boolean
    Public blnClient As Boolean
    Public blnNoTheme As Boolean
    Public blnUpdateSW As Boolean
    Public strWebbrowser As String

    Public lnMaxNumberOfTransactionSupportInETDSCorporate As Long = 200000
    ''' <summary>
    ''' A single combo cell type is shared module-wide.
    ''' </summary>
    Public cboInvestment As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    ''' <summary>
    ''' Each entry is wrapped in single quotes and separated by commas, and the last entry is the
    ''' free-text 'Other (Specify)'.
    ''' </summary>
    Public strFixListInvestment As String = "'Life Insurance Premia','Public Provident Fund','Statutory Provident Fund','Recognised Provident Fund','National Saving Certificate','Accrued Interest on NSC','House Loan Repayment (HBA)','Unit Linked Insurance Plan','Group Insurance Scheme','IDBI Bonds','ICICI Bonds','Deferred Annuity Scheme','Approved Superannuation Fund','Tuition Fees','Post Office Saving Bank (CTD)','Eligible Equity Shares or Debentures','Units of Approved Mutual Fund','Central Government Security','Deposit Scheme by Central Government','Infrastructure Bonds','Contribution to Pension Funds u/s 80CCC','Employees Contribution to New Pension Scheme u/s 80CCD(1)','Employer Contribution to New Pension Scheme u/s 80CCD(2)','Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD','Contribution by the Central Govt. to Pension Scheme u/s 80CCD','Other (Specify)'"
    Public cboDeduction As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Public strFixListDeduction As String = "'Mediclaim Insurance Premium','Maintenance & Treatment of Handicapped Dependent','Medical Treatment of Specified Disease','Repayment of Loan for Higher Education','Donations for Scientific Research or Rural Development','Permanent Physical Disability','Profits from industrial undertakings engaged in Infrastructure development, etc','Profits from industrial undertakings other than Infrastructure development','Royalty income of aurthors of books other than text books','Royalty on patents','Interest on Investments & Deposites','Rent Paid for Residential Accomodtion','Donations to Certain Funds, Charitable Institutions','Donation to Political Party or an Electoral Trust','Other Deduction under Chapter VIA','Interest on deposits in saving account.','Deductions on Home Loan Interest for First Time Home Owners','Additional contribution to NPS u/s 80CCD(1B)','Exemption of interest from banks, post office (senior citizens)'"
    Public strBlockLicenseTPCRN As String = ""
    Public LicenseUserId As String
    Public LicenseSiteKey As String
    Public LicenseProductName As String
    Public LicenseSiteKeyComputerName As String
    Public LicenseLocation As String
    Public LicensePWD As String
    Public strLicenseLocation As String = ""
    ''' <summary>
    ''' All three lists run newest first. For the first thirteen positions, the assessment year at
    ''' index i is the financial year at index i moved on by one year: 2025-2026 pairs with 2026-27.
    ''' strAYList and strChallanAY hold the same fourteen years, in short and long form.
    ''' </summary>
    Public strFYList() As String = {"2025-2026", "2024-2025", "2023-2024", "2022-2023", "2021-2022", "2020-2021", "2019-2020", "2018-2019", "2017-2018", "2016-2017", "2015-2016", "2014-2015", "2013-2014"}
    Public strAYList() As String = {"2026-27", "2025-26", "2024-25", "2023-24", "2022-23", "2021-22", "2020-21", "2019-20", "2018-19", "2017-18", "2016-17", "2015-16", "2014-15", "2013-14"}
    Public strChallanAY() As String = {"2026-2027", "2025-2026", "2024-2025", "2023-2024", "2022-2023", "2021-2022", "2020-2021", "2019-2020", "2018-2019", "2017-2018", "2016-2017", "2015-2016", "2014-2015", "2013-2014"}
    ''' <summary>
    ''' Must run once before AddUpdateApplicationSetting, which reads Tables(0). A second call on
    ''' the same DataSet fails because the table name ApplicationSetting is already taken.
    ''' </summary>
    Public Sub CreateApplicationSetting()
        Dim colID As DataColumn, Dt As DataTable

        Dt = New DataTable("ApplicationSetting")
        colID = New DataColumn("KeyName")
        Dt.Columns.Add(colID)
        colID = New DataColumn("KeyValue")
        Dt.Columns.Add(colID)

        dsApplicationSetting.Tables.Add(Dt)
    End Sub
    ''' <summary>
    ''' Reads the authorised PAN and password saved for form 61A of the current assessee. It then
    ''' opens the portal login page in the configured browser and types both values into the page's
    ''' username and password fields.
    ''' </summary>
    Public Sub LoginReportingPortalByChrome()
        Dim strnewSQL As String
        Dim rsDetails As DataTable
        Dim strUserName As String
        Dim strPassword As String

        ' Any runtime error, such as a failed query or a browser step that cannot find its field,
        ' is skipped and execution continues, so a failure can leave the page partly filled with
        ' no message.
        On Error Resume Next

        ' The assessee number is concatenated into the SQL as a number, and only rows tagged with
        ' form name 61A match.
        strnewSQL = "Select * from TDS_FormLoginDetails where AssesseeNo=" & lnAssesseeNo.ToString & " And FormName='61A'"
        rsDetails = Connect.GetTable(strnewSQL)
        strUserName = ""
        strPassword = ""


        ' When several rows match, only the first is used. When none match, the user is asked to
        ' save details in form 61A and nothing is opened.
        If rsDetails.Rows.Count > 0 Then
            With rsDetails.Rows(0)
                strUserName = .Item("AuthorizePAN").ToString
                strPassword = .Item("LoginPassword").ToString
            End With
        Else
            ShowErrorMessage("Please save login details in form No.61A.")
            Exit Sub
        End If

        ' With no browser configured, Chrome is used and also stored in strWebbrowser for later
        ' calls.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim d As New DriverForAutomation(strWebbrowser)
        d.Navigate("https://report.insight.gov.in/reporting-webapp/login")
        ' The pauses give the page time to load and react before each field is filled.
        System.Threading.Thread.Sleep(1000)
        ' The PAN is upper-cased before it is typed.
        d.PerformsendKeysById("username", UCase(strUserName))
        System.Threading.Thread.Sleep(500)
        d.PerformsendKeysById("password", strPassword)
        System.Threading.Thread.Sleep(500)
        d.PerformsendKeysById("captchaValue", "")


    End Sub
    ''' <summary>
    ''' Spells out a value from 0 to 255 by looking at the length of its decimal text. One digit is
    ''' looked up directly. Two digits become a teen word, or a tens word followed by the unit (45
    ''' gives "Forty Five"). Three digits recurse on the first digit plus " Hundred" and on the last
    ''' two digits (125 gives "One Hundred Twenty Five").
    ''' </summary>
    Public Function AmtPartToWords(ByVal Amt As Byte) As String

        Dim strFigure, strRemaining As String
        Dim intNumDigits As Byte
        Dim strWord As String

        On Error GoTo Err_AmtPartToWords

        ' Str puts a leading space before non-negative numbers, so the text is trimmed before its
        ' length is measured.
        If Len(Trim(Str(Amt))) = 2 Then
            ' 10 is handled here because its first digit "1" matches no tens word below, and that
            ' branch would otherwise return an empty word.
            If Amt = 10 Then
                AmtPartToWords = "Ten"
                Exit Function
            End If
            strFigure = Left$(Trim(Str(Amt)), 1)
            strRemaining = Right$(Trim(Str(Amt)), 1)
            intNumDigits = 2
        End If
        If Len(Trim(Str(Amt))) = 3 Then
            ' 100 returns just "Hundred", without "One".
            If Amt = 100 Then
                AmtPartToWords = "Hundred"
                Exit Function
            End If
            strFigure = Left$(Trim(Str(Amt)), 1)
            strRemaining = Right$(Trim(Str(Amt)), 2)
            intNumDigits = 3
        End If

        ' For a single digit neither length test above matches, so intNumDigits keeps its default
        ' of 0.
        If intNumDigits < 2 Then
            Select Case Amt
                Case 0
                    strWord = "Zero"
                Case 1
                    strWord = "One"
                Case 2
                    strWord = "Two"
                Case 3
                    strWord = "Three"
                Case 4
                    strWord = "Four"
                Case 5
                    strWord = "Five"
                Case 6
                    strWord = "Six"
                Case 7
                    strWord = "Seven"
                Case 8
                    strWord = "Eight"
                Case 9
                    strWord = "Nine"
            End Select
        ElseIf intNumDigits = 3 Then
            ' The remainder is spelled only when non-zero: 200 gives "Two Hundred", and 205 gives
            ' "Two Hundred Five" through the one-digit branch.
            strWord = AmtPartToWords(Val(strFigure)) & " Hundred"
            If Val(strRemaining) <> 0 Then strWord = strWord & " " & AmtPartToWords(Val(strRemaining))
        Else
            Select Case Amt
                Case 11
                    strWord = "Eleven"
                Case 12
                    strWord = "Twelve"
                Case 13
                    strWord = "Thirteen"
                Case 14
                    strWord = "Fourteen"
                Case 15
                    strWord = "Fifteen"
                Case 16
                    strWord = "Sixteen"
                Case 17
                    strWord = "Seventeen"
                Case 18
                    strWord = "Eighteen"
                Case 19
                    strWord = "Nineteen"
                Case Else
                    Select Case strFigure
                        Case "2"
                            strWord = "Twenty"
                        Case "3"
                            strWord = "Thirty"
                        Case "4"
                            strWord = "Forty"
                        Case "5"
                            strWord = "Fifty"
                        Case "6"
                            strWord = "Sixty"
                        Case "7"
                            strWord = "Seventy"
                        Case "8"
                            strWord = "Eighty"
                        Case "9"
                            strWord = "Ninety"
                    End Select
                    ' A round ten such as 40 has remainder "0" and stays "Forty".
                    If strRemaining <> 0 Then
                        strWord = strWord & " " & AmtPartToWords(Val(strRemaining))
                    End If
            End Select
        End If
        AmtPartToWords = strWord

        Exit Function

' Shows the error text and leaves through Exit_Function, so the function returns whatever result
' was already set.
Err_AmtPartToWords:
        MsgBox("GalreRen TDS - AmtPartToWords : " & Err.Description)
        Resume Exit_Function

Exit_Function:
    End Function
    ''' <summary>
    ''' Exports the current report to strFName.doc in strFilePath, converts that file to a PDF with
    ''' the same base name, and then deletes the Word file.
    ''' </summary>
    Public Sub BulkExportWordtoPdf(ByVal strFName As String, ByVal strFilePath As String)
        Dim lststrfilestoconvert As List(Of String) = New List(Of String)
        If Not Directory.Exists(Application.StartupPath & "\tempfolder") Then
            Directory.CreateDirectory(Application.StartupPath & "\tempfolder")
        End If
        Dim strDocfile As String = strFilePath & "\" & strFName & ".doc"
        ' An older .doc with the same name is removed first so that the export writes a fresh
        ' file.
        If File.Exists(strDocfile) Then File.Delete(strDocfile)
        Dim oExpOpts As CrystalDecisions.Shared.ExportOptions
        Dim diskDestination As CrystalDecisions.Shared.DiskFileDestinationOptions = New CrystalDecisions.Shared.DiskFileDestinationOptions
        Dim doc As CrystalDecisions.Shared.PdfRtfWordFormatOptions = New CrystalDecisions.Shared.PdfRtfWordFormatOptions
        diskDestination.DiskFileName = strDocfile
        ' The export settings are applied to the shared Report.ReportToView object, so they stay
        ' on that report after this call.
        oExpOpts = Report.ReportToView.ExportOptions
        With oExpOpts
            .ExportDestinationType = CrystalDecisions.Shared.ExportDestinationType.DiskFile
            .ExportFormatType = CrystalDecisions.Shared.ExportFormatType.WordForWindows
            .DestinationOptions = diskDestination
            .FormatOptions = doc
        End With
        Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.WordForWindows, strFilePath & "\" & strFName & ".doc")
        lststrfilestoconvert.Add(strDocfile)
        Dim pdfPath As String = ""
        ' The list holds only the one exported file, so the loop runs once.
        For Each pdffile In lststrfilestoconvert
            Dim converter As Syncfusion.DocToPDFConverter.DocToPDFConverter = New Syncfusion.DocToPDFConverter.DocToPDFConverter()
            Dim pdfDoc As Syncfusion.Pdf.PdfDocument = New Syncfusion.Pdf.PdfDocument()
            pdfDoc = converter.ConvertToPDF(pdffile)
            ' 'out\Form.doc' becomes 'out\Form.pdf'. An existing PDF of that name is overwritten
            ' by Save.
            pdfPath = Path.ChangeExtension(pdffile, ".pdf")
            pdfDoc.Save(pdfPath)
            pdfDoc.Close()
            File.Delete(pdffile)
        Next
    End Sub
    ''' <summary>
    ''' Uses the Indian grouping. Each group is spelled by AmtPartToWords and followed by its unit
    ''' word: 12,345,678 gives "One Crore Twenty Three Lakh Forty Five Thousand Six Hundred Seventy
    ''' Eight".
    ''' </summary>
    Public Function AmtToWords(ByVal Amount As Long) As String
        Dim TempWord As String
        On Error GoTo Err_AmtToWords
        TempWord = ""
        ' A negative amount returns an empty string. Zero also ends up empty, because no group is
        ' above 0.
        If Amount < 0 Then
            AmtToWords = ""
            Exit Function
        End If
        Dim mAmount As Long, TempCrore As Long, TempLakh As Long, mThousand As Long, mHundred As Long
        mAmount = Amount
        ' The remainder is subtracted before dividing, so the division is exact. The crore count
        ' is passed to a Byte parameter and must not exceed 255, or the error handler runs.
        TempCrore = (mAmount - (mAmount Mod 10000000)) / 10000000
        If TempCrore > 0 Then
            TempWord = AmtPartToWords(TempCrore)
            TempWord = TempWord & " Crore "
        End If
        mAmount = mAmount - (TempCrore * 10000000)
        TempLakh = (mAmount - (mAmount Mod 100000)) / 100000
        If TempLakh > 0 Then
            TempWord = TempWord & AmtPartToWords(TempLakh)
            TempWord = TempWord & " Lakh "
        End If
        mAmount = mAmount - (TempLakh * 100000)
        mThousand = (mAmount - (mAmount Mod 1000)) / 1000
        If mThousand > 0 Then
            TempWord = TempWord & AmtPartToWords(mThousand)
            TempWord = TempWord & " Thousand "
        End If
        mAmount = mAmount - (mThousand * 1000)
        mHundred = (mAmount - (mAmount Mod 100)) / 100
        If mHundred > 0 Then
            TempWord = TempWord & AmtPartToWords(mHundred)
            TempWord = TempWord & " Hundred "
        End If
        mAmount = mAmount - (mHundred * 100)
        ' Only the last group carries no trailing space, so a round amount such as 5000 returns
        ' "Five Thousand " with a trailing space.
        If mAmount > 0 Then
            TempWord = TempWord & AmtPartToWords(mAmount)
            TempWord = TempWord
        End If
        AmtToWords = TempWord
        Exit Function
Err_AmtToWords:
        MsgBox("GalreRen TDS : AmtToWords :" & Err.Description)
        Resume Exit_Function
Exit_Function:


    End Function
    ''' <summary>
    ''' Sets KeyValue for KeyName, or adds a new row when the key is absent, and then saves all
    ''' settings.
    ''' </summary>
    Public Sub AddUpdateApplicationSetting(ByVal KeyName As String, ByVal KeyValue As String)
        Dim Dt As DataTable, NewRowID As Short

        Dt = dsApplicationSetting.Tables(0)

        NewRowID = Dt.Rows.Count

        ' KeyName is placed inside a quoted filter expression, so it must not contain a single
        ' quote. When keys are duplicated, only the first match is updated.
        If Dt.Select("KeyName = '" & KeyName & "'").Length > 0 Then
            Dt.Select("KeyName = '" & KeyName & "'")(0).Item("KeyValue") = KeyValue
        Else
            NewRowID = NewRowID
            ' The new row lands at index NewRowID, which is the row count taken before the add, so
            ' both columns are written to that row.
            Dt.Rows.Add(Dt.NewRow())
            Dt.Rows(NewRowID).Item(0) = KeyName
            Dt.Rows(NewRowID).Item(1) = KeyValue
        End If
        ' Every call rewrites ApplicationSetting.xml in the startup folder with the whole DataSet.
        dsApplicationSetting.WriteXml(Application.StartupPath & "\ApplicationSetting.xml")
    End Sub

End Module
