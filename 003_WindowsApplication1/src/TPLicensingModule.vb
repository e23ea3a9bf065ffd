' Holds program-wide state in public module fields (connection strings, paths, license flags,
' product name) and helpers that read or set it. Those helpers build the financial-year label,
' shift character codes to encode and decode strings, and check a SKU and pin against a database
' table, storing the matched product name in strProductName. Error helpers read the global Err
' object, so they work only inside an On Error handler. RegistryAccess wraps string reads and
' writes under the current-user and local-machine hives, returning an empty string or False
' instead of throwing.
Imports VB = Microsoft.VisualBasic
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Reflection
Module TPSigner
    Public strComputerName As String
    Public cnTPLicense As New OleDbConnection
    Public strStoredSiteKey As String
    Public StrSql As String
    Public strCnTaxPorIconnect As String
    Public strProductName As String
    Public strCnTPLicense As String
    Public AppFY As String
    Public UK_Culture = New CultureInfo("en-GB", False)
    Public DBTPLicensePath As String
    Public DBPath As String
    Public LIC As Boolean
    Public blnClientVer As Boolean
    Public blnServerVer As Boolean
    Public LicenseType As License_Type
    Public LicenseFY As String
    Public Surrendered As Boolean
    Public blnMailSupport As Boolean
    Public blnPasswordProtection As Boolean
    Declare Sub GetKeyboardState Lib "user32" (ByVal lpKeyState As String)
    Declare Sub SetKeyboardState Lib "user32" (ByVal lpKeyState As String)

    Public Enum License_Type As Integer
        DEMO_ACTIVE = 1
        DEMO_EXPIRED = 2
        LIC_VER = 3
        LIC_MULTICO_VER = 4
        LIC_WEFILING = 5
    End Enum

    ''' <summary>
    ''' Financial years run April to March: a date in April through December of year Y gives
    ''' "Y-(Y+1)", while January to March gives "(Y-1)-Y".
    ''' </summary>
    Public Function GetFYFromdate() As String
        If DateAndTime.Month(DateTime.Today) >= 4 And DateAndTime.Month(DateTime.Today) <= 12 Then
            GetFYFromdate = DateAndTime.Year(DateTime.Today).ToString & "-" & (DateAndTime.Year(DateTime.Today) + 1).ToString
        Else
            GetFYFromdate = (DateAndTime.Year(DateTime.Today) - 1).ToString & "-" & DateAndTime.Year(DateTime.Today).ToString
        End If
    End Function
    ''' <summary>
    ''' Adds 127 to each character code, so "A" (65) becomes Chr(192); DecryptString subtracts the
    ''' same 127 to reverse it. An empty input returns "".
    ''' </summary>
    Public Function EncryptString(ByVal strIn As String) As String
        Dim lngCount, lngLen As Integer
        EncryptString = ""
        lngLen = Len(strIn)
        For lngCount = 1 To lngLen
            EncryptString = EncryptString + Chr(Asc(Mid$(strIn, lngCount, 1)) + 127)
        Next
    End Function
    Public Function DecryptString(ByVal strIn As String) As String
        Dim lngCount, lngLen As Integer
        DecryptString = ""
        lngLen = Len(strIn)
        For lngCount = 1 To lngLen
            DecryptString = DecryptString + Chr(Asc(Mid$(strIn, lngCount, 1)) - 127)
        Next
    End Function
    ''' <summary>
    ''' Reads Err.Number and Err.Description, so it is meaningful only while an error is set, as in
    ''' the ERR_HANDLER paths. Style 48 + 0 shows an exclamation icon with only an OK button.
    ''' </summary>
    Public Sub ReportErrors()
        Dim Msg As String
        Dim lngReturn As Short
        Msg = Err.Number & " " & Err.Description
        lngReturn = MsgBox(Msg, 48 + 0, "TaxPro Signer - Error")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Appends one record (current time, procedure name, error number and text) to a log file in
    ''' the application's startup folder. It uses file number 1, so that number must not already be
    ''' open elsewhere when this runs. Returns no value.
    ''' </summary>
    Public Function LogError(ByRef strProcName As String)
        Dim strErrorLogPath As String, strErrMsg As String

        strErrorLogPath = System.Windows.Forms.Application.StartupPath & "\TaxPro Signer ErrorLog.txt"
        FileOpen(1, strErrorLogPath, OpenMode.Append, OpenAccess.Default)
        strErrMsg = Err.Number & ": " & Err.Description
        WriteLine(1, Now, strProcName, strErrMsg)
        FileClose(1)
    End Function

    ''' <summary>
    ''' Returns True only when an unflagged row exists for the SKU, its pin matches, and its product
    ''' is one of the two accepted names. A wrong pin returns False with no message. Any exception
    ''' is reported by ReportErrors and the function exits with its default False.
    ''' </summary>
    Public Function CheckSKUProduct(ByVal SKUNo As String, ByVal SKUPin As String) As Boolean
        On Error GoTo ERR_HANDLER

        Dim rs As OleDbDataReader
        Dim CmdSelect As New OleDbCommand()
        Dim cmdInsert As New OleDbCommand()
        Dim cnTPSignerSKU As New OleDbConnection()


        cnTPSignerSKU.ConnectionString = strCnTaxPorIconnect
        cnTPSignerSKU.Open()


        ' OleDb binds parameters by position to each "?", so the name given to AddWithValue is not
        ' used for matching.
        StrSql = "Select * from taxpro.SKUList WHERE SKUNo = ?" & " AND Flag = 0"

        CmdSelect = New OleDbCommand(StrSql, cnTPSignerSKU)
        CmdSelect.Parameters.AddWithValue("@SKUNo", SKUNo)
        rs = CmdSelect.ExecuteReader()

        If rs.Read Then
            If rs.Item("SKUPin") = SKUPin Then
                If (rs.Item("ProductName") = "TaxPro Digital Signer" Or (rs.Item("ProductName") = "Taxpro Digital Signer - LAN" And rs.Item("Flag") = 0)) Then
                    ' Later code can read the matched product name from this shared field.
                    strProductName = rs.Item("ProductName")
                    CheckSKUProduct = True
                Else
                    MsgBox("Invalid Product for the SKU", MsgBoxStyle.Information)
                    CheckSKUProduct = False
                End If
            End If
        Else
            MsgBox("Invalid SKU", MsgBoxStyle.Information)
            CheckSKUProduct = False
        End If
EXIT_FUNCTION:
        Exit Function
ERR_HANDLER:
        ReportErrors()
        Resume EXIT_FUNCTION
    End Function

    ''' <summary>
    ''' Matching is exact after upper-casing, so "tamilnadu" gives "29" but "Tamil Nadu" (with a
    ''' space) gives "99".
    ''' </summary>
    Public Function EncodeState(ByVal strState As String) As String
        EncodeState = ""
        Select Case UCase(strState)
            Case "ANDAMAN AND NICOBAR ISLANDS"
                EncodeState = "01"
            Case "ANDHRA PRADESH"
                EncodeState = "02"
            Case "ARUNACHAL PRADESH"
                EncodeState = "03"
            Case "ASSAM"
                EncodeState = "04"
            Case "BIHAR"
                EncodeState = "05"
            Case "CHANDIGARH"
                EncodeState = "06"
            Case "DADRA AND NAGAR HAVELI"
                EncodeState = "07"
            Case "DAMAN AND DIU"
                EncodeState = "08"
            Case "DELHI"
                EncodeState = "09"
            Case "GOA"
                EncodeState = "10"
            Case "GUJARAT"
                EncodeState = "11"
            Case "HARYANA"
                EncodeState = "12"
            Case "HIMACHAL PRADESH"
                EncodeState = "13"
            Case "JAMMU AND KASHMIR"
                EncodeState = "14"
            Case "KARNATAKA"
                EncodeState = "15"
            Case "KERALA"
                EncodeState = "16"
            Case "LAKHSWADEEP"
                EncodeState = "17"
            Case "MADHYA PRADESH"
                EncodeState = "18"
            Case "MAHARASHTRA"
                EncodeState = "19"
            Case "MANIPUR"
                EncodeState = "20"
            Case "MEGHALAYA"
                EncodeState = "21"
            Case "MIZORAM"
                EncodeState = "22"
            Case "NAGALAND"
                EncodeState = "23"
            Case "ORISSA"
                EncodeState = "24"
            Case "PONDICHERRY"
                EncodeState = "25"
            Case "PUNJAB"
                EncodeState = "26"
            Case "RAJASTHAN"
                EncodeState = "27"
            Case "SIKKIM"
                EncodeState = "28"
            Case "TAMILNADU"
                EncodeState = "29"
            Case "TRIPURA"
                EncodeState = "30"
            Case "UTTAR PRADESH"
                EncodeState = "31"
            Case "WEST BENGAL"
                EncodeState = "32"
            Case "CHHATTISGARH"
                EncodeState = "33"
            Case "UTTARANCHAL"
                EncodeState = "34"
            Case "JHARKHAND"
                EncodeState = "35"
            Case "OTHERS"
                EncodeState = "99"
            ' Unknown names fall back to the same "99" as "OTHERS", so callers cannot tell the two
            ' apart.
            Case Else
                EncodeState = "99"
        End Select
    End Function
End Module
Module RegistryAccess
    ''' <summary>
    ''' CreateSubKey opens the key and creates it if it is missing, so a read can leave an empty key
    ''' behind under HKEY_CURRENT_USER. A missing value returns the "" default.
    ''' </summary>
    Public Function GetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        Dim Key As Microsoft.Win32.RegistryKey
        Try
            Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyName)
            GetKeyValue = Key.GetValue(SubKeyEntry, "").ToString
        Catch nullex As System.NullReferenceException
            GetKeyValue = ""
        Finally
            Key.Close()
        End Try
    End Function
    ''' <summary>
    ''' Returns False on any exception, for example when access is denied, rather than letting it
    ''' propagate.
    ''' </summary>
    Public Function SetKeyValue(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean
        Dim Key As Microsoft.Win32.RegistryKey
        Try
            Key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KeyName)
            Key.SetValue(SubKeyEntry, SubKeyValue)
            SetKeyValue = True
        Catch
            SetKeyValue = False
        Finally
            If Key IsNot Nothing Then Key.Close()
        End Try
    End Function
    ''' <summary>
    ''' Reads from HKEY_LOCAL_MACHINE without creating anything. OpenSubKey returns Nothing for a
    ''' missing key, and the resulting NullReferenceException is caught so the result is "". Other
    ''' exceptions are not caught.
    ''' </summary>
    Public Function GetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String) As String
        Dim Key As Microsoft.Win32.RegistryKey
        Try
            Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyName)
            GetKeyValueHKLU = Key.GetValue(SubKeyEntry, "").ToString
        Catch nullex As System.NullReferenceException
            GetKeyValueHKLU = ""
        Finally
            If Key IsNot Nothing Then Key.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writing under HKEY_LOCAL_MACHINE normally needs administrative rights. Without them the
    ''' write fails and the function returns False.
    ''' </summary>
    Public Function SetKeyValueHKLU(ByVal KeyName As String, ByVal SubKeyEntry As String, ByVal SubKeyValue As String) As Boolean
        Dim Key As Microsoft.Win32.RegistryKey
        Try
            Key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(KeyName)
            Key.SetValue(SubKeyEntry, SubKeyValue)
            SetKeyValueHKLU = True
        Catch
            SetKeyValueHKLU = False
        Finally
            If Key IsNot Nothing Then Key.Close()
        End Try
    End Function
End Module
