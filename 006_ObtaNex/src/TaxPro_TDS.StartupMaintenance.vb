' Start-up and maintenance helpers for the TDS application: an online TAN check that drives a
' hidden Internet Explorer window, copying a certificate file into installed Java runtimes, adding
' columns to the challan table, setting the browser emulation mode for the embedded browser, and a
' daily backup check, plus message-box and registry helpers. The blnIsMySql flag chooses between
' the SQL Server path (cnTPTDS) and the MySQL path (cnTPTDSMySql) in both the schema update and
' the backup. Backup code closes the open database connection before handing off to the external
' VelteLor.exe tool or to the MySQL backup class. CheckBackUpFile reaches BackUpMySqlDB, which
' reuses the same XML settings file for the backup folder.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32

Imports HtmlAgilityPack

Imports System.Security.Cryptography
Imports System.Xml
Imports System.Runtime.Serialization.Formatters.Binary

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel


Imports System.ServiceModel
Imports SHDocVw

Imports System.Xml.XPath
Imports System.IO

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Reflection

Imports System.Web

Imports System.Threading.Thread
Imports System.Net.WebRequestMethods
Imports System.Xml.Serialization

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports Newtonsoft.Json.Serialization

Imports Syncfusion.DocToPDFConverter

Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing
Imports System.Security.Policy
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Partial Module GalreRen_TDS


    ''' <summary>
    ''' Values are explicit and leave gaps (3 and 4 are unnamed), so stored numbers keep their
    ''' meaning only while these assignments stay unchanged.
    ''' </summary>
    Public Enum License_Type
        DEMO_ACTIVE = 1
        DEMO_EXPIRED = 2
        LIC_VERSION = 5
    End Enum

    ''' <summary>
    ''' Numbering is explicit with gaps, like License_Type, so the member order can change without
    ''' altering any stored value.
    ''' </summary>
    Public Enum License_Product

        ETDS_STANDARD = 1
        ETDS_PROFESSIONAL = 2
        ETDS_CORPORATE = 5
        ' Named by the 15G supplement's licence check; no licence carries it.
        ETDS_UNLIMITED = 6
    End Enum


    ''' <summary>
    ''' Returns True for a valid, in-use or inactive TAN and False for an absent or invalid one. Any
    ''' other portal text, including an empty string left when a step errors under Resume Next,
    ''' falls back to the local CheckTAN result.
    ''' </summary>
    Public Function CheckTANOnline(ByVal strTAN As String, ByVal blnShowMessage As Boolean) As Boolean
        On Error Resume Next
        Dim RetunMessage As String
        ' The window is visible but 10 by 10 pixels and placed off screen, so the page runs while
        ' the user does not see it.
        Dim objIE As New SHDocVw.InternetExplorerClass()
        objIE.Visible = True
        objIE.Width = 10
        objIE.Height = 10
        objIE.Left = -200
        objIE.Top = -200

        objIE.Navigate("https://onlineservices.tin.egov-nsdl.com/TIN/inputPageForOrgDetails.do;jsessionid=2CC4204A963FCD6519CF9AB649FA25AC.tomcat4")

        ' These waits have no time limit. They return only once the page is not busy and
        ' ReadyState is 4 (complete), or once the window fails and its property reads raise
        ' errors: the test sits at the loop's end, so Resume Next leaves the loop.
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.Busy
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.ReadyState <> 4

        ' Setting the TAN, moving focus and sending TAB makes the page react as if a user had
        ' typed and left the field; the waits below let the request that follows finish.
        objIE.Document.Forms("organisationDetailsForm").elements("tanOfOrg").Value = strTAN
        objIE.Document.Forms("organisationDetailsForm").elements("tanOfOrg").focus()
        objIE.Document.Forms("organisationDetailsForm").elements("tanOfOrg").LostFocus()
        System.Windows.Forms.SendKeys.Send("{TAB}")
        Sleep(100)
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.Busy
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.ReadyState <> 4
        ' The category has to be set after the page has processed the TAN; each change is followed
        ' by fresh Busy and ReadyState waits.
        objIE.Document.Forms("organisationDetailsForm").elements("category").Value = "K"
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.Busy
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.ReadyState <> 4
        objIE.Document.Forms("organisationDetailsForm").elements("category").focus()

        Sleep(100)


        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.Busy

        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While objIE.ReadyState <> 4

        RetunMessage = ""
        ' The portal reports its verdict in the "flag" element; asterisks and surrounding spaces
        ' are stripped before it is matched against the exact phrases below.
        RetunMessage = objIE.Document.GetElementById("flag").innertext
        objIE.Quit()
        objIE.Stop()
        RetunMessage = RetunMessage.Replace("*", "")
        RetunMessage = RetunMessage.Trim
        Select Case RetunMessage
            Case "Message : TAN is not present in DATABASE."
                CheckTANOnline = False
                If blnShowMessage Then
                    MsgBox("TAN is not present in Income Tax Department DATABASE.")
                End If

            ' An inactive TAN still counts as existing and returns True; only the message differs.
            Case "Message : Status of TAN is Inactive as per Income Tax Department. Kindly contact your Assessing officer."
                CheckTANOnline = True
                If blnShowMessage Then
                    MsgBox("Status of TAN is Inactive as per Income Tax Department. Kindly contact your Assessing officer.")
                End If

            Case "Message : TAN IS INVALID."
                CheckTANOnline = False
                If blnShowMessage Then
                    MsgBox("TAN IS INVALID.")
                End If
            Case "Message : TAN already in use"
                CheckTANOnline = True
                If blnShowMessage Then
                    MsgBox("TAN IS VALID.")
                End If
            Case "Message : Tan is Valid"
                CheckTANOnline = True
                If blnShowMessage Then
                    MsgBox("TAN IS VALID.")
                End If

            Case Else
                If CheckTAN(strTAN) Then
                    CheckTANOnline = True

                    If blnShowMessage Then
                        MsgBox("TAN IS VALID.")
                    End If
                Else
                    CheckTANOnline = False

                    If blnShowMessage Then
                        MsgBox("TAN IS INVALID.")
                    End If
                End If

        End Select

        CheckTANOnline = CheckTANOnline

    End Function

    ''' <summary>
    ''' Copies the same certificate from the "FVU Current" folder into the bin folder of each jre6,
    ''' jre7 and jre8 found under both Program Files roots, overwriting any existing copy. The first
    ''' failing copy shows its error and ends the sub, so later runtimes are skipped.
    ''' </summary>
    Public Sub CopyNSDLCertificateToAllJavaPath()
        On Error GoTo ERR_Handler
        System.Windows.Forms.Application.DoEvents()

        If Directory.Exists("C:\Program Files (x86)\Java\jre6") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files (x86)\Java\jre6\bin\e-mudhra.cer", True)
        End If

        If Directory.Exists("C:\Program Files (x86)\Java\jre7") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files (x86)\Java\jre7\bin\e-mudhra.cer", True)
        End If

        If Directory.Exists("C:\Program Files (x86)\Java\jre8") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files (x86)\Java\jre8\bin\e-mudhra.cer", True)
        End If


        If Directory.Exists("C:\Program Files\Java\jre6") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files\Java\jre6\bin\e-mudhra.cer", True)
        End If

        If Directory.Exists("C:\Program Files\Java\jre7") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files\Java\jre7\bin\e-mudhra.cer", True)
        End If

        If Directory.Exists("C:\Program Files\Java\jre8") Then
            My.Computer.FileSystem.CopyFile(Application.StartupPath + "\FVU Current\e-mudhra.cer", "C:\Program Files\Java\jre8\bin\e-mudhra.cer", True)
        End If

EXIT_Sub:
        Exit Sub
ERR_Handler:
        MsgBox(Err.Description)
        Resume EXIT_Sub
    End Sub

    ''' <summary>
    ''' Adds six nullable columns to TDS_Challan, three per statement. On SQL Server, Resume Next
    ''' lets a failing ALTER, such as one naming columns that already exist, pass without a message,
    ''' so the sub can run at each start-up.
    ''' </summary>
    Public Sub UpdateChallanTableFields()
        On Error Resume Next
        If blnIsMySql = False Then
            Dim sqlBase As New SqlClient.SqlCommand
            Dim query As String
            CheckDatabaseConnection()

            query = "Alter Table [TDS_Challan] Add [EPaymentType][tinyint] NULL,[AckNo] [nvarchar](50) NULL,[EqualizationLevy] [float] NULL"
            sqlBase = New SqlClient.SqlCommand(query, cnTPTDS)

            sqlBase.ExecuteNonQuery()
            sqlBase = Nothing

            query = "Alter Table [TDS_Challan] Add [AppliedForPAN][tinyint] NULL,[PANAppDate] [nvarchar](50) NULL,[PANAck] [nvarchar](50) NULL"
            sqlBase = New SqlClient.SqlCommand(query, cnTPTDS)

            sqlBase.ExecuteNonQuery()
            sqlBase = Nothing
        Else
            Dim strquery As String

            ' MySQL needs "Add Column" for each column and Double in place of SQL Server's float;
            ' both are 8-byte floating types.
            strquery = "Alter Table TDS_Challan Add Column EPaymentType tinyint NULL, Add Column  AckNo nvarchar(50) NULL, Add Column EqualizationLevy Double NULL;"
            RunSqlResumeNext(strquery)

            strquery = "Alter Table TDS_Challan Add Column AppliedForPAN tinyint NULL,Add Column PANAppDate nvarchar(50) NULL, Add Column  PANAck nvarchar(50) NULL;"
            RunSqlResumeNext(strquery)
        End If
    End Sub

    ''' <summary>
    ''' Picks the Internet Explorer emulation mode from the installed major version and writes it
    ''' under FEATURE_BROWSER_EMULATION for this executable and its .vshost host. Example: a version
    ''' of "11.0.x" gives "11", which is 11001, and any major version of 11 or higher maps to 11001.
    ''' </summary>
    Public Sub SetWebVerion()
        On Error Resume Next
        Dim strIEVer As String
        Dim intMode As Integer
        strIEVer = ""


        ' svcUpdateVersion is read first; Version is used only when that value is absent.
        Dim objVers = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Internet Explorer").GetValue("svcUpdateVersion")

        If objVers Is Nothing Then
            objVers = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Internet Explorer").GetValue("Version")

        End If


        If Not objVers Is Nothing Then

            strIEVer = objVers.ToString.Substring(0, objVers.ToString.IndexOf("."c))

            Select Case strIEVer
                Case "7"
                    intMode = 7000

                Case "8"
                    intMode = 8888
                Case "9"
                    intMode = 9999
                Case "10"
                    intMode = 10001
                ' intMode stays 0 when the major version is below 7 or cannot be read, because
                ' CInt raising under Resume Next leaves it unset.
                Case Else
                    If CInt(strIEVer) >= 11 Then
                        intMode = 11001
                    End If

            End Select
        End If


        Dim strKeyname As String
        Dim strSubKey As String
        Dim strValueName As String
        Dim strModeValue As String

        strKeyname = "HKEY_CURRENT_USER\"
        strSubKey = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"

        strValueName = System.Windows.Forms.Application.ProductName

        ' If the FeatureControl subkey is missing, OpenSubKey gives Nothing and the read fails;
        ' Resume Next leaves strModeValue Nothing, so the values below are still written.
        strModeValue = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strSubKey).GetValue(strValueName & ".exe")

        If strModeValue Is Nothing OrElse CInt(strModeValue) <> intMode Then

            ' Registry.SetValue creates the key when needed and stores the Integer as a DWORD. The
            ' write happens only when the stored mode differs, which avoids rewriting on every
            ' start.
            Microsoft.Win32.Registry.SetValue(strKeyname & strSubKey, strValueName & ".exe", intMode)
            Microsoft.Win32.Registry.SetValue(strKeyname & strSubKey, strValueName & ".vshost.exe", intMode)


        End If
    End Sub


    ''' <summary>
    ''' Runs on non-client installations only. When the configured backup folder exists and has no
    ''' file named for today's date, the sub closes the active connection and starts a backup. With
    ''' no path configured or a missing folder, it only warns.
    ''' </summary>
    Public Sub CheckBackUpFile()
        Dim ds As New DataSet
        Dim strBackUpPath As String
        Dim strFileName As String
        If blnClient Then
            Exit Sub
        End If

        strBackUpPath = ""
        If Dir(Application.StartupPath & "\TaxPro e-TDS 2015 Auto Backup.xml", vbNormal) <> "" Then
            ds.ReadXml(Application.StartupPath & "\TaxPro e-TDS 2015 Auto Backup.xml")
            If ds.Tables(0).Rows.Count > 0 Then
                strBackUpPath = ds.Tables(0).Rows(0).Item("Path").ToString

                If Directory.Exists(strBackUpPath) Then

                    ' The date is formatted as day, three-letter month and four-digit year, so one
                    ' file name covers a whole day and the backup is started at most once per day
                    ' while that file exists.
                    strFileName = strBackUpPath & "\TaxPro e-TDS 2015 - " & Format(Today.Date, "dd MMM yyyy") & ".bak"
                    If Not System.IO.File.Exists(Trim(strFileName)) Then
                        If blnIsMySql = False Then
                            cnTPTDS.Close()
                            ' SQL Server backups are delegated to VelteLor.exe with the
                            ' BackUpFromTDS argument, without waiting for it to finish.
                            VB.Shell(System.Windows.Forms.Application.StartupPath & "\VelteLor.exe BackUpFromTDS", AppWinStyle.NormalFocus, False)
                        Else
                            cnTPTDSMySql.Close()
                            BackUpMySqlDB()
                        End If
                    End If


                Else
                    ShowMessage("If your Data Loss/Damage, then it can not be recover without Data Backup. So please provide TaxPro AutoBackup path and take Data backup daily.")
                End If

            Else
                ShowMessage("If your data loss/damage then it can not be recover without Data Backup. So please provide TaxPro AutoBackup path and take Data backup daily.")
            End If

        End If
    End Sub


    ''' <summary>
    ''' Reads the backup folder from the same XML file and asks whether to change it. A missing
    ''' folder also opens the tool and returns; otherwise the MySQL connection is closed and the
    ''' backup class writes to that folder with the registered connection string.
    ''' </summary>
    Public Sub BackUpMySqlDB()

        Dim objBackUp As New MySqlDBBackup.clsMysqlBackup
        Dim ds As New DataSet
        Dim strBackUpPath As String
        strBackUpPath = ""
        If Dir(Application.StartupPath & "\TaxPro e-TDS 2015 Auto Backup.xml", vbNormal) <> "" Then
            ds.ReadXml(Application.StartupPath & "\TaxPro e-TDS 2015 Auto Backup.xml")
            If ds.Tables(0).Rows.Count > 0 Then
                strBackUpPath = ds.Tables(0).Rows(0).Item("path").ToString
            End If
            ds.Dispose()
        End If

        ' Choosing Yes only launches the backup tool without waiting and leaves without taking a
        ' backup here.
        If ShowDialogMSG("Do you want to Change Backup Path") = Windows.Forms.DialogResult.Yes Then

            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\VelteLor.exe") = True Then
                VB.Shell(System.Windows.Forms.Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus, False)
            End If
            Return

        Else
            If System.IO.Directory.Exists(strBackUpPath) = False Then
                ShowMessage("Back up path is not correct, Please check TaxPro Back.")
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\VelteLor.exe") = True Then
                    VB.Shell(System.Windows.Forms.Application.StartupPath & "\VelteLor.exe BackUp", AppWinStyle.NormalFocus, False)
                End If


                Return
            End If
        End If

        cnTPTDSMySql.Close()
        If objBackUp.MysqlTakeBackup(strBackUpPath, strRegConnectionString) = True Then
            ShowMessage("TaxPro TDS Backup Done Successfully in " & strBackUpPath.ToString)

        Else
            ShowErrorMessage("TaxPro TDS Error found while Backup in. ")

        End If


    End Sub

    ''' <summary>
    ''' Maps the Yes/No box to only Yes or No, using the product name as the caption.
    ''' </summary>
    Public Function ShowDialogMSG(ByVal strMessage As String) As System.Windows.Forms.DialogResult

        If MessageBox.Show(strMessage, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ShowDialogMSG = Windows.Forms.DialogResult.Yes
        Else
            ShowDialogMSG = Windows.Forms.DialogResult.No
        End If
    End Function

    ''' <summary>
    ''' Information box captioned with the product name; ShowErrorMessage below differs only in its
    ''' icon.
    ''' </summary>
    Public Sub ShowMessage(ByVal strMessage As String)

        MessageBox.Show(strMessage, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
    End Sub

    Public Sub ShowErrorMessage(ByVal strMessage As String)

        MessageBox.Show(strMessage, System.Windows.Forms.Application.ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Sets a fixed light lavender background (RGB 235, 228, 255) on the passed control.
    ''' </summary>
    Public Sub TextBackColor(ByRef Text As Control)
        Text.BackColor = Color.FromArgb(235, 228, 255)
    End Sub

    ''' <summary>
    ''' Members take implicit values 0 to 12 in declaration order (INDIVIDUAL = 0, LOCAL_AUTHORITY =
    ''' 12), so inserting or reordering members changes every later value.
    ''' </summary>
    Public Enum Status
        INDIVIDUAL
        HUF
        Firm
        PROFESSIONAL_FIRM
        UNREGISTERED_FIRM
        AOP
        AOP_TRUST
        BOI
        AJP
        COOPERATIVE_SOCIETY
        PUBLIC_COMPANY
        PRIVATE_COMPANY
        LOCAL_AUTHORITY

    End Enum
    ''' <summary>
    ''' CreateSubKey opens the key under HKEY_CURRENT_USER and creates it if absent, so even a read
    ''' can add an empty key. A missing value returns the "" default, and only a
    ''' NullReferenceException is turned into an empty result.
    ''' </summary>
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        Dim key As RegistryKey
        Dim sett As String
        Try
            key = Registry.CurrentUser.CreateSubKey(KeyName)
            sett = key.GetValue(SubKeyEntry, "").ToString
            GetKeyValue = sett
        Catch ex As NullReferenceException
            GetKeyValue = ""
        Finally
            key.Close()
        End Try
    End Function
End Module
