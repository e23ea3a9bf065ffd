' Works out this installation's license state and publishes it through shared globals such as
' LicenseType, LicenseFY, LicenseAY, LicenseProductName and the blocked and multiuser flags.
' CheckLicenseFromDB reads every row of RegistrationDetails and picks a row. The choice depends on
' the cloud ServerType setting, on whether this computer is the named server, and on the machine
' site key. It AES-decrypts that row's LicenseKey into a LicenseDetailsV2 and copies its fields
' into the globals, and from most branches it then calls CheckOnlineLicense, which asks
' RegistrationApi for the license by user id and writes the reply back with an update or an
' insert. With an empty table it instead registers by TPCRN and inserts the first row. The
' instance keeps the product year read at construction and a machine site key cached on the first
' check, so both methods rely on the assessee form's year list being filled before the class is
' created.
Imports CISPLLicense
Imports Newtonsoft.Json

''' <summary>
''' Apart from the two fields below, the class keeps no license data in its own members; every
''' result lands in shared globals, so callers read those after awaiting CheckLicenseFromDB.
''' </summary>
Public Class clsLicenseDtls
    ''' <summary>
    ''' Site key bound to this machine, fetched from LicenseKey.GetServerBoundSiteKey on the first
    ''' CheckLicenseFromDB call of this instance and reused after that; if the lookup throws, the
    ''' field stays empty and the next call tries again.
    ''' </summary>
    Dim strThisMachineSiteKey As String = ""
    ''' <summary>
    ''' Year value that every license Ver is compared against; read once in the constructor, so
    ''' later changes to the combo do not affect this instance.
    ''' </summary>
    Dim strProductFY As String
    Public Sub New()
        ' Items(0) is the first entry of the year combo on frmAssesseeIndex; the combo must
        ' already hold at least one item or construction throws, and the Object item becomes a
        ' String by assignment.
        strProductFY = frmAssesseeIndex.cboFY.Items(0)
    End Sub
    ''' <summary>
    ''' Maps the decrypted product name held in LicenseProductName to a TaxPro_TDS.License_Product
    ''' value by string match; a name matching none of the three cases leaves
    ''' TaxPro_TDS.LicenseProduct as it was. Callers set LicenseProductName first and only then call
    ''' this.
    ''' </summary>
    Private Sub ProductName()
        Select Case LicenseProductName
            Case "TaxPro e-TDS Professional"
                TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_PROFESSIONAL
            Case "TaxPro e-TDS Corporate"
                TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_CORPORATE
            Case "TaxPro e-TDS Standard"
                TaxPro_TDS.LicenseProduct = TaxPro_TDS.License_Product.ETDS_STANDARD
        End Select
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal: single quotes are doubled for every
    ''' database, and backslashes are doubled as well when blnIsMySql is set, because MySQL treats a
    ''' backslash in a string literal as an escape. Nothing becomes an empty string. Example: O'Hara
    ''' becomes O''Hara, and on MySQL a\b becomes a\\b.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Dim s As String = If(value Is Nothing, "", value.ToString())
        If blnIsMySql Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fetches the license for a user id from RegistrationApi, decrypts it with the site key,
    ''' refreshes the shared license globals and upserts the matching RegistrationDetails row. API
    ''' failures and decoding or SQL errors never propagate; they end in a message box or the error
    ''' log. Every call from CheckLicenseFromDB passes IsAutoRenewal as True, so those calls never
    ''' show the failure boxes, only the year-change notice.
    ''' </summary>
    Public Sub CheckOnlineLicense(strUserID As String, strPassword As String, strSiteKey As String, ByVal strLocation As String, LicenseMachineName As String, strSiteKeyMachineName As String, Optional ByVal ShowResponse As Boolean = False, Optional ByVal IsCloudDB As Boolean = False, Optional ByVal IsAutoRenewal As Boolean = False)
        Try
            ' Because the parameter is overwritten here, the failure message boxes depend only on
            ' IsAutoRenewal; the value passed by callers has no effect.
            ShowResponse = True
            ' Sets the process-wide protocol to TLS 1.2 before the API call; this also applies to
            ' every later ServicePointManager connection in the process.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            If IsCloudDB Then
                ' For a cloud database the caller's site key is replaced by the key
                ' TPCrypto.GetHashKey computes from the user id; that key is both sent to the API
                ' and used below to decrypt the reply.
                strSiteKey = TPCrypto.GetHashKey(strUserID)
            End If

            ' The table is read before the API call, so the later update-or-insert decision sees
            ' the rows as they stood when this method began.
            Dim strSql = "Select * from RegistrationDetails"
            Dim dt = GetTable(strSql)
            ' The reply's RespObj carries UserId, UserPassword and EncLicDetail; the call is not
            ' awaited, so this method waits on it in its own thread.
            Dim objApiResponse = RegistrationApi.GetLicenseByUserID(strUserID, strPassword, strSiteKey, strLocation, ApiProductName, False, strSiteKeyMachineName)
            ' Success needs both the IsSuccess flag and a non-null RespObj; otherwise nothing is
            ' written and only the error code and outcome text can be shown.
            If objApiResponse.IsSuccess And Not IsNothing(objApiResponse.RespObj) Then
                LicenseUserId = objApiResponse.RespObj.UserId.ToString()
                LicensePWD = objApiResponse.RespObj.UserPassword.ToString()
                ' Stores the key actually used for the request, which is the hashed one for a
                ' cloud database.
                LicenseSiteKey = strSiteKey
                Dim blnLicChange As Boolean = False
                ' With an empty EncLicDetail the user id, password and site key above are still
                ' updated, but nothing is written to the database and no other global changes.
                If Not String.IsNullOrEmpty(objApiResponse.RespObj.EncLicDetail) Then
                    ' The first three characters of EncLicDetail are dropped, then the rest is
                    ' Base64-decoded and AES-decrypted with LicenseSiteKey; the UTF-8 text is JSON
                    ' for LicenseDetailsV2. A wrong key or malformed text throws and lands in the
                    ' Catch below.
                    Dim objLicDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(CISPLLicense.TPCrypto.AesDecryptBase64ToUTF8(objApiResponse.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                    LicenseProductName = objLicDtls.PN

                    ' FE is a JSON string nested inside the license JSON, so it is deserialized
                    ' separately into TDSLicenseFeatures.
                    If objLicDtls.FE <> "" Then
                        Dim objLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(objLicDtls.FE)
                        If Not IsNothing(objLicenseFeatures) Then
                            ' Val reads the leading number of NoOfTransaction and gives 0 for text
                            ' without one. Only values above 200000 replace the global limit:
                            ' 250000 sets it to 250000, while 150000 or exactly 200000 leave the
                            ' existing limit unchanged.
                            If Val(objLicenseFeatures.NoOfTransaction) > 200000 Then
                                lnMaxNumberOfTransactionSupportInETDSCorporate = CLng(Val(objLicenseFeatures.NoOfTransaction))
                            End If
                        End If
                    End If

                    If objLicDtls.Ver.Length > 5 Then
                        If objLicDtls.Ver.Length > 5 Then
                            ' Substring(5, 4) takes the characters at positions 5 to 8, so Ver
                            ' needs at least 9 characters; with 6 to 8 characters it throws and
                            ' control goes to the Catch. For a 9-character Ver such as 012345678,
                            ' LicenseAY becomes 5678.
                            LicenseAY = objLicDtls.Ver.Substring(5, 4)
                        End If
                    End If
                    ' Compared before LicenseFY is overwritten, so blnLicChange records whether
                    ' the year in the reply differs from the one held in memory; that flag drives
                    ' the notice at the end.
                    If LicenseFY <> objLicDtls.Ver Then
                        blnLicChange = True
                    End If
                    LicenseFY = objLicDtls.Ver
                    ' The LO value from the license replaces the caller's location, and that value
                    ' is what the row match and the SQL below use.
                    strLocation = objLicDtls.LO
                    If objLicDtls.IsLicenseBlocked Then
                        TaxPro_TDS.IsLicenseBlocked = True
                    Else
                        TaxPro_TDS.IsLicenseBlocked = False
                    End If
                    If objLicDtls.IsMultiuser Then
                        TaxPro_TDS.IsLicenseMultiuser = True
                    Else
                        TaxPro_TDS.IsLicenseMultiuser = False
                    End If

                    ' LicenseFY and strProductFY are compared as strings, character by character,
                    ' so for example 9 sorts above 10. Between the two tests any unblocked license
                    ' reaches LIC_VERSION whatever its year, and DEMO_ACTIVE results only when the
                    ' license is blocked.
                    If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                        LicenseType = License_Type.LIC_VERSION
                    ElseIf (LicenseFY <= strProductFY And IsLicenseBlocked = False) Then
                        LicenseType = License_Type.LIC_VERSION
                    Else
                        LicenseType = License_Type.DEMO_ACTIVE
                    End If
                    ' Records whichever machine name the caller passed as the site-key machine.
                    LicenseSiteKeyComputerName = strSiteKeyMachineName.ToString
                    ' DataTable.Select filters the rows loaded at the start, in memory. A row with
                    ' the same UserID, Location and SiteKey is updated; otherwise a new row is
                    ' inserted. Repeated calls for one combination therefore keep a single row,
                    ' provided that row was already present when the table was read.
                    If dt.Select("UserID ='" & LicenseUserId & "' And Location='" & strLocation & "' And SiteKey='" & LicenseSiteKey & "'").Length > 0 Then
                        ' The update refreshes the machine names, the encrypted license and the
                        ' two flags, stored as 1 or 0, but keeps the existing password and TPCRN.
                        strSql = "Update RegistrationDetails Set LicenseComputerName ='" & SqlText(LicenseMachineName) & "', SiteKeyComputerName='" & SqlText(strSiteKeyMachineName) & "', LicenseKey='" & SqlText(objApiResponse.RespObj.EncLicDetail) & "', BlockLicense=" & IIf(objLicDtls.IsLicenseBlocked, 1, 0) & ", IsMultiuser =" & IIf(objLicDtls.IsMultiuser, 1, 0) & " Where UserID ='" & SqlText(LicenseUserId) & "' And Location='" & SqlText(strLocation) & "' And SiteKey='" & SqlText(LicenseSiteKey) & "'"
                    Else
                        ' A new row also stores the password from the API and the global
                        ' LicenseTPCRN, and its SiteKey column takes the key used for this call.
                        strSql = "Insert into RegistrationDetails(UserID,Location,Password,LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(strLocation) & "','" & SqlText(objApiResponse.RespObj.UserPassword) & "','" & SqlText(LicenseMachineName) & "','" & SqlText(strSiteKeyMachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strSiteKey) & "','" & SqlText(objApiResponse.RespObj.EncLicDetail) & "'," & IIf(objLicDtls.IsLicenseBlocked, 1, 0) & "," & IIf(objLicDtls.IsMultiuser, 1, 0) & ")"
                    End If
                    ' Reached only after a successful decrypt, so a license that fails to decode
                    ' leaves the table untouched.
                    RunSql(strSql)
                End If
                If blnLicChange Then
                    ' Shown whenever the year changed, even during auto renewal. This includes the
                    ' first check in a session if LicenseFY held a different value before.
                    MsgBox("Dear Valued Client Your License Updated for F.Y." & LicenseFY)
                End If
            Else
                ' On API failure nothing is written, and the globals set before this call keep
                ' their values.
                If ShowResponse And Not IsAutoRenewal Then MsgBox(objApiResponse.ErrorCode & " - " & objApiResponse.TxnOutcome)
            End If
        Catch ex As Exception
            ' Every exception is swallowed here after logging, so callers can tell failure from
            ' success only through the globals.
            If ShowResponse And Not IsAutoRenewal Then MsgBox(ex.Message)
            Dim source As String = "fromRegistrationNew - CheckOnlineLicense()"
            ClsError.LogError(source)
            ClsError.ReportErrors()
        End Try
    End Sub
    ''' <summary>
    ''' Decides the license state from the RegistrationDetails table. After caching the machine site
    ''' key it takes one of three paths: a cloud server with rows uses the first row; a non-cloud
    ''' setup with rows picks a row by site key and machine names, depending on whether this
    ''' computer is the server; an empty table registers online by TPCRN. Every exception is caught
    ''' at the end, so the returned Task never faults and results appear only in the shared globals.
    ''' </summary>
    Public Async Function CheckLicenseFromDB(ServerMachineName As String) As Task
        Try
            ' Hands control back to the caller for 10 ms before any database or network work, so
            ' the rest runs as a continuation.
            Await Task.Delay(10)
            If strThisMachineSiteKey = "" Then
                Try
                    ' The key is also saved as an application setting named after this computer; a
                    ' failure in either call is ignored and leaves the field empty.
                    strThisMachineSiteKey = LicenseKey.GetServerBoundSiteKey
                    AddUpdateApplicationSetting(SystemInformation.ComputerName, strThisMachineSiteKey)
                Catch ex As Exception
                End Try
            End If

            ' The flag is set only when the ServerType application setting reads CloudServer, and
            ' it is passed on as the cloud-database flag of CheckOnlineLicense.
            Dim bln64bitSQLInstalled As Boolean = False
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then
                If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0).Item("KeyValue") = ("CloudServer") Then
                    bln64bitSQLInstalled = True
                End If
            End If
            ' The comparison ignores case. blnClient is only ever set to True here, so a True left
            ' by an earlier call stays True.
            If (UCase(ServerMachineName) <> UCase(SystemInformation.ComputerName)) Then blnClient = True

            Dim strSql = "Select * from RegistrationDetails"
            Dim dt = GetTable(strSql)
            Dim drDt As DataRow

            ' An empty Password in the first row is taken as an unusable registration. Every row
            ' is deleted from the database and the in-memory copy is cleared, so the Count test
            ' below sees 0 and control goes to the online registration by TPCRN.
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("password").ToString = "" Then
                    dt.Clear()
                    strSql = "Delete from RegistrationDetails"
                    RunSql(strSql)
                End If
            End If
            If dt.Rows.Count > 0 Then
                ' Cloud path: always uses the first row, decrypting it with that row's own SiteKey
                ' column.
                If bln64bitSQLInstalled Then

                    drDt = dt.Rows(0)
                    Dim strUserID As String = drDt.Item("UserID").ToString
                    Dim strPassword As String = drDt.Item("Password").ToString
                    If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then
                        ' The stored LicenseKey is the EncLicDetail text saved by
                        ' CheckOnlineLicense, so it is decoded the same way: three leading
                        ' characters dropped, then Base64 AES under the site key.
                        Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), drDt.Item("SiteKey").ToString))
                        LicenseProductName = objLkeyDtls.PN
                        ' Called after LicenseProductName is set, because ProductName reads it.
                        Call ProductName()

                        If objLkeyDtls.Ver.Length > 5 Then
                            LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                        End If
                        LicenseFY = objLkeyDtls.Ver
                        LicenseLocation = objLkeyDtls.LO
                        If objLkeyDtls.IsLicenseBlocked Then
                            IsLicenseBlocked = True
                        Else
                            IsLicenseBlocked = False
                        End If

                        If objLkeyDtls.IsMultiuser Then
                            IsLicenseMultiuser = True
                        Else
                            IsLicenseMultiuser = False
                        End If

                        ' For an unblocked license, a Ver at or below strProductFY gives
                        ' LIC_VERSION. A higher Ver, or a blocked license, gives DEMO_ACTIVE.
                        If (LicenseFY <= strProductFY And IsLicenseBlocked = False) Then
                            LicenseType = License_Type.LIC_VERSION

                        ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then

                            If String.IsNullOrEmpty(LicenseFY) = False Then
                                If LicensePWD Is Nothing Then
                                    LicensePWD = strPassword
                                End If
                                CheckOnlineLicense(strUserID, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                            End If
                        Else
                            LicenseType = License_Type.DEMO_ACTIVE
                        End If
                        ' Whatever type was chosen above, the license is then refreshed online
                        ' with this machine's cached key rather than the row's. With the cloud
                        ' flag True, CheckOnlineLicense replaces that key with the one computed
                        ' from the user id, and it may overwrite every global set here.
                        LicenseSiteKeyComputerName = Environment.MachineName

                        'Online Licence from Database sync
                        CheckOnlineLicense(strUserID, strPassword, strThisMachineSiteKey, objLkeyDtls.LO, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                    End If

                Else
                    ' This computer counts as the server when no server name is given or when the
                    ' trimmed, upper-cased name equals Environment.MachineName. Or evaluates both
                    ' sides, so ServerMachineName must not be Nothing.
                    If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim.ToUpper = Environment.MachineName Then
                        'Check for sitekey(machine) based license
                        If dt.Select($"SiteKey='{strThisMachineSiteKey}'").Length > 0 Then
                            ' Only a row registered under this machine's own site key is used;
                            ' when none exists nothing is set and the globals keep their previous
                            ' values.
                            drDt = dt.Select($"SiteKey='{strThisMachineSiteKey}'")(0)
                            LicenseUserId = drDt.Item("UserID").ToString
                            LicenseSiteKey = drDt.Item("SiteKey").ToString
                            LicenseTPCRN = drDt.Item("TPCRN").ToString
                            LicensePWD = drDt.Item("Password").ToString
                            If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then

                                ' Decrypted with the cached machine key, which equals the row's
                                ' SiteKey because the row was selected by it.
                                Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), strThisMachineSiteKey))
                                ' A null result from deserialization, such as from a JSON null,
                                ' sets DEMO_ACTIVE and skips the rest of this row's handling.
                                If IsNothing(objLkeyDtls) Then
                                    LicenseType = License_Type.DEMO_ACTIVE
                                Else
                                    LicenseProductName = objLkeyDtls.PN
                                    Call ProductName()

                                    If objLkeyDtls.Ver.Length > 5 Then
                                        LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                                    End If
                                    LicenseFY = objLkeyDtls.Ver
                                    LicenseLocation = objLkeyDtls.LO
                                    ' The transaction-limit rule is the same as in
                                    ' CheckOnlineLicense: only a NoOfTransaction above 200000
                                    ' replaces the global limit.
                                    Dim objLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(objLkeyDtls.FE)
                                    If Not IsNothing(objLicenseFeatures) Then
                                        If Val(objLicenseFeatures.NoOfTransaction) > 200000 Then
                                            lnMaxNumberOfTransactionSupportInETDSCorporate = CLng(Val(objLicenseFeatures.NoOfTransaction))
                                        End If
                                    End If
                                    If objLkeyDtls.IsLicenseBlocked Then
                                        IsLicenseBlocked = True
                                    Else
                                        IsLicenseBlocked = False
                                    End If
                                    If objLkeyDtls.IsMultiuser Then
                                        IsLicenseMultiuser = True
                                    Else
                                        IsLicenseMultiuser = False
                                    End If

                                    ' Connectivity is probed once, before the year test, and the
                                    ' result only decides whether an online refresh runs.
                                    Dim bln As Boolean = Await CheckForInternetConnection()
                                    ' At or above strProductFY the license is LIC_VERSION and is
                                    ' refreshed online at most once per day. Below it, the license
                                    ' is still LIC_VERSION and is refreshed on every call while
                                    ' online. A blocked license becomes DEMO_ACTIVE.
                                    If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                        LicenseType = License_Type.LIC_VERSION
                                        If String.IsNullOrEmpty(LicenseFY) = False Then
                                            Dim blnCheck As Boolean = True
                                            'If a date wise check is done, canceling that
                                            If dsApplicationSetting.Tables(0).Select("KeyName ='" & SystemInformation.ComputerName & "Checked'").Length > 0 Then
                                                Dim strCheckDate As String = dsApplicationSetting.Tables(0).Select("KeyName ='" & SystemInformation.ComputerName & "'+'Checked'")(0).Item("KeyValue")
                                                If IsDate(strCheckDate) Then
                                                    ' Both sides pass through CDate under the current
                                                    ' culture, and the stored text is written below in
                                                    ' dd/MM/yyyy form. A match means the refresh already
                                                    ' ran today, so it is skipped.
                                                    If CDate(strCheckDate) = CDate(Format(Date.Now.Date, "dd/MM/yyyy")) Then
                                                        blnCheck = False
                                                    End If
                                                End If
                                            End If

                                            ' Needs both a working connection and no refresh
                                            ' recorded for today.
                                            If bln And blnCheck Then
                                                'Online Licence from Database sync
                                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, bln64bitSQLInstalled, True)
                                                ' Recorded after the refresh returns whether or not
                                                ' the API call succeeded, since CheckOnlineLicense
                                                ' reports no outcome to its caller.
                                                AddUpdateApplicationSetting(SystemInformation.ComputerName + "Checked", Format(Date.Now.Date, "dd/MM/yyyy"))
                                            End If
                                        End If
                                    ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                        LicenseType = License_Type.LIC_VERSION
                                        If String.IsNullOrEmpty(LicenseFY) = False Then
                                            If bln Then
                                                'Online Licence from Database sync
                                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, bln64bitSQLInstalled, True)
                                            Else
                                                ' Without a connection the license stays
                                                ' LIC_VERSION, so an older year does not downgrade
                                                ' it while offline.
                                                LicenseType = License_Type.LIC_VERSION    'check when comuter start
                                            End If
                                        End If
                                    Else
                                        LicenseType = License_Type.DEMO_ACTIVE
                                    End If
                                    ' On this path the server name, not this computer's name, is
                                    ' recorded as the site-key computer.
                                    LicenseSiteKeyComputerName = ServerMachineName
                                End If
                            End If

                        End If

                    Else
                        ' Client path. A row whose license and site-key computer names both equal
                        ' the server name is the server's own registration.
                        If blnClient Then
                            If dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKeyComputerName='{ServerMachineName}'").Length > 0 Then
                                drDt = dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKeyComputerName='{ServerMachineName}'")(0)
                                ' IsMultiuser is compared as the text 1. When it matches, the
                                ' client adopts the server's row, credentials and key unchanged.
                                If drDt.Item("IsMultiuser").ToString = "1" Then
                                    LicenseUserId = drDt.Item("UserID").ToString
                                    LicenseSiteKey = drDt.Item("SiteKey").ToString
                                    LicenseTPCRN = drDt.Item("TPCRN").ToString
                                    LicensePWD = drDt.Item("Password").ToString
                                    If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then

                                        Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                        LicenseProductName = objLkeyDtls.PN
                                        Call ProductName()

                                        If objLkeyDtls.Ver.Length > 5 Then
                                            LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                                        End If
                                        LicenseFY = objLkeyDtls.Ver
                                        LicenseLocation = objLkeyDtls.LO
                                        If objLkeyDtls.IsLicenseBlocked Then
                                            IsLicenseBlocked = True
                                        Else
                                            IsLicenseBlocked = False
                                        End If
                                        If objLkeyDtls.IsMultiuser Then
                                            IsLicenseMultiuser = True
                                        Else
                                            IsLicenseMultiuser = False
                                        End If

                                        If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                            LicenseType = License_Type.LIC_VERSION

                                        ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                            ' An older year stays LIC_VERSION but triggers an
                                            ' online refresh under the server row's key.
                                            LicenseType = License_Type.LIC_VERSION
                                            If String.IsNullOrEmpty(LicenseFY) = False Then
                                                CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, bln64bitSQLInstalled, True)
                                            End If
                                        Else
                                            LicenseType = License_Type.DEMO_ACTIVE
                                        End If
                                        LicenseSiteKeyComputerName = ServerMachineName
                                    End If
                                Else
                                    ' A server row that is not multiuser sends the client to its
                                    ' own registration, a row carrying the server's name and this
                                    ' machine's site key.
                                    If dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKey='{strThisMachineSiteKey}'").Length > 0 Then
                                        drDt = dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKey='{strThisMachineSiteKey}'")(0)
                                        LicenseUserId = drDt.Item("UserID").ToString
                                        LicenseSiteKey = drDt.Item("SiteKey").ToString
                                        LicenseTPCRN = drDt.Item("TPCRN").ToString
                                        LicensePWD = drDt.Item("Password").ToString
                                        If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then

                                            Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                            LicenseProductName = objLkeyDtls.PN
                                            Call ProductName()

                                            If objLkeyDtls.Ver.Length > 5 Then
                                                LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                                            End If
                                            LicenseFY = objLkeyDtls.Ver
                                            LicenseLocation = objLkeyDtls.LO

                                            Dim objLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(objLkeyDtls.FE)
                                            If Not IsNothing(objLicenseFeatures) Then
                                                If Val(objLicenseFeatures.NoOfTransaction) > 200000 Then
                                                    lnMaxNumberOfTransactionSupportInETDSCorporate = CLng(Val(objLicenseFeatures.NoOfTransaction))
                                                End If
                                            End If

                                            If objLkeyDtls.IsLicenseBlocked Then
                                                IsLicenseBlocked = True
                                            Else
                                                IsLicenseBlocked = False
                                            End If
                                            If objLkeyDtls.IsMultiuser Then
                                                IsLicenseMultiuser = True
                                            Else
                                                IsLicenseMultiuser = False
                                            End If

                                            If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                                LicenseType = License_Type.LIC_VERSION

                                            ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                                LicenseType = License_Type.LIC_VERSION
                                                If String.IsNullOrEmpty(LicenseFY) = False Then
                                                    CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                                                End If
                                            Else
                                                LicenseType = License_Type.DEMO_ACTIVE
                                            End If
                                            LicenseSiteKeyComputerName = Environment.MachineName
                                        End If

                                    Else
                                        ' Otherwise the first row for the server name supplies
                                        ' credentials and location, and a new registration is
                                        ' requested online with this machine's site key. If no row
                                        ' has that name, indexing (0) throws and the Catch at the
                                        ' end logs it.
                                        drDt = dt.Select($"LicenseComputerName='{ServerMachineName}'")(0)
                                        Dim strUserID As String = drDt.Item("UserID").ToString
                                        Dim strPassword As String = drDt.Item("Password").ToString
                                        If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then
                                            ' The decrypted details only supply LO as the
                                            ' location; no global is set from them on this branch.
                                            Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), drDt.Item("SiteKey").ToString))
                                            'Online Licence from Database sync
                                            CheckOnlineLicense(strUserID, strPassword, strThisMachineSiteKey, objLkeyDtls.LO, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                                        End If
                                    End If
                                End If
                            ElseIf dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKey='{strThisMachineSiteKey}'").Length > 0 Then

                                ' Reached when there is no server-owned row but this machine
                                ' already has a row under the server's name.
                                drDt = dt.Select($"LicenseComputerName='{ServerMachineName}' And SiteKey='{strThisMachineSiteKey}'")(0)
                                LicenseUserId = drDt.Item("UserID").ToString
                                LicenseSiteKey = drDt.Item("SiteKey").ToString
                                LicenseTPCRN = drDt.Item("TPCRN").ToString
                                LicensePWD = drDt.Item("Password").ToString
                                If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then

                                    Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                    LicenseProductName = objLkeyDtls.PN
                                    Call ProductName()

                                    If objLkeyDtls.Ver.Length > 5 Then
                                        LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                                    End If
                                    LicenseFY = objLkeyDtls.Ver
                                    LicenseLocation = objLkeyDtls.LO
                                    Dim objLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(objLkeyDtls.FE)
                                    If Not IsNothing(objLicenseFeatures) Then
                                        If Val(objLicenseFeatures.NoOfTransaction) > 200000 Then
                                            lnMaxNumberOfTransactionSupportInETDSCorporate = CLng(Val(objLicenseFeatures.NoOfTransaction))
                                        End If
                                    End If
                                    If objLkeyDtls.IsLicenseBlocked Then
                                        IsLicenseBlocked = True
                                    Else
                                        IsLicenseBlocked = False
                                    End If
                                    If objLkeyDtls.IsMultiuser Then
                                        IsLicenseMultiuser = True
                                    Else
                                        IsLicenseMultiuser = False
                                    End If

                                    If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                        LicenseType = License_Type.LIC_VERSION

                                    ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                        LicenseType = License_Type.LIC_VERSION
                                        If String.IsNullOrEmpty(LicenseFY) = False Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                                        End If
                                    Else
                                        LicenseType = License_Type.DEMO_ACTIVE
                                    End If
                                    LicenseSiteKeyComputerName = Environment.MachineName

                                End If
                            Else
                                ' With neither kind of row, the first row for the server name
                                ' seeds an online registration under this machine's site key; if
                                ' no such row exists, nothing happens.
                                If dt.Select($"LicenseComputerName='{ServerMachineName}'").Length > 0 Then
                                    drDt = dt.Select($"LicenseComputerName='{ServerMachineName}'")(0)
                                    Dim strUserID As String = drDt.Item("UserID").ToString
                                    Dim strPassword As String = drDt.Item("Password").ToString
                                    If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then
                                        Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), drDt.Item("SiteKey").ToString))
                                        'Online Licence from Database sync
                                        CheckOnlineLicense(strUserID, strPassword, strThisMachineSiteKey, objLkeyDtls.LO, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                                    End If
                                End If
                            End If
                            ' Runs after the client branches above. On MySQL without the cloud
                            ' setting, a qualifying first row therefore replaces whatever those
                            ' branches set.
                            If blnIsMySql And bln64bitSQLInstalled = False Then
                                If dt.Rows.Count > 0 Then
                                    drDt = dt.Rows(0)
                                    ' The first row qualifies only when its SiteKey is non-empty
                                    ' and its IsMultiuser reads as 1.
                                    If (drDt.Item("SiteKey").ToString <> "") And (drDt.Item("IsMultiuser").ToString = "1") = True Then
                                        LicenseUserId = drDt.Item("UserID").ToString
                                        LicenseSiteKey = drDt.Item("SiteKey").ToString
                                        LicenseTPCRN = drDt.Item("TPCRN").ToString
                                        LicensePWD = drDt.Item("Password").ToString
                                        If Not String.IsNullOrEmpty(drDt.Item("LicenseKey").ToString) Then

                                            Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(drDt.Item("LicenseKey").ToString.Substring(3), LicenseSiteKey))
                                            LicenseProductName = objLkeyDtls.PN
                                            Call ProductName()

                                            If objLkeyDtls.Ver.Length > 5 Then
                                                LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                                            End If
                                            LicenseFY = objLkeyDtls.Ver
                                            LicenseLocation = objLkeyDtls.LO
                                            If objLkeyDtls.IsLicenseBlocked Then
                                                IsLicenseBlocked = True
                                            Else
                                                IsLicenseBlocked = False
                                            End If
                                            If objLkeyDtls.IsMultiuser Then
                                                IsLicenseMultiuser = True
                                            Else
                                                IsLicenseMultiuser = False
                                            End If

                                            If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                                LicenseType = License_Type.LIC_VERSION

                                            ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                                LicenseType = License_Type.LIC_VERSION
                                                If String.IsNullOrEmpty(LicenseFY) = False Then
                                                    CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, bln64bitSQLInstalled, True)
                                                End If
                                            Else
                                                LicenseType = License_Type.DEMO_ACTIVE
                                            End If
                                            LicenseSiteKeyComputerName = ServerMachineName
                                        End If
                                    End If
                                End If

                            End If

                        Else

                            'Server
                        End If
                    End If

                End If


            Else
                ' Empty table: only this computer acting as server registers; a client with no
                ' rows sets nothing and the globals keep their values.
                If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim.ToUpper = Environment.MachineName Then
                    Dim strThisMachineSiteKeyServer As String = strThisMachineSiteKey.ToString()

                    ' Registration is requested by the global LicenseTPCRN together with this
                    ' machine's site key, the current location and machine name, and the cloud
                    ' flag.
                    Dim objApiResponse = RegistrationApi.GetLicenseByTPCRN(LicenseTPCRN, strThisMachineSiteKeyServer, LicenseLocation, ApiProductName, Environment.MachineName, bln64bitSQLInstalled)
                    If objApiResponse.IsSuccess And Not IsNothing(objApiResponse.RespObj) Then
                        LicenseUserId = objApiResponse.RespObj.UserId.ToString()
                        LicensePWD = objApiResponse.RespObj.UserPassword.ToString()
                        ' The machine key becomes the active site key and is the decryption key
                        ' for the reply.
                        LicenseSiteKey = strThisMachineSiteKeyServer
                        If Not String.IsNullOrEmpty(objApiResponse.RespObj.EncLicDetail) Then
                            Dim objLkeyDtls = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(objApiResponse.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                            LicenseProductName = objLkeyDtls.PN
                            Call ProductName()

                            If objLkeyDtls.Ver.Length > 5 Then
                                LicenseAY = objLkeyDtls.Ver.Substring(5, 4)
                            End If
                            LicenseFY = objLkeyDtls.Ver
                            LicenseLocation = objLkeyDtls.LO
                            Dim objLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(objLkeyDtls.FE)
                            If Not IsNothing(objLicenseFeatures) Then
                                If Val(objLicenseFeatures.NoOfTransaction) > 200000 Then
                                    lnMaxNumberOfTransactionSupportInETDSCorporate = CLng(Val(objLicenseFeatures.NoOfTransaction))
                                End If
                            End If
                            If objLkeyDtls.IsLicenseBlocked Then
                                IsLicenseBlocked = True
                            Else
                                IsLicenseBlocked = False
                            End If
                            If objLkeyDtls.IsMultiuser Then
                                IsLicenseMultiuser = True
                            Else
                                IsLicenseMultiuser = False
                            End If

                            If (LicenseFY >= strProductFY And IsLicenseBlocked = False) Then
                                LicenseType = License_Type.LIC_VERSION

                            ElseIf (LicenseFY < strProductFY And IsLicenseBlocked = False) Then
                                LicenseType = License_Type.LIC_VERSION
                                If String.IsNullOrEmpty(LicenseFY) = False Then
                                    CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, bln64bitSQLInstalled, True)
                                End If
                            Else
                                LicenseType = License_Type.DEMO_ACTIVE
                            End If
                            ' The row written below stores the server name as LicenseComputerName
                            ' and this computer as SiteKeyComputerName, the fields the client path
                            ' later matches on.
                            LicenseSiteKeyComputerName = Environment.MachineName

                            ' The SQL Server form brackets the table and column names, while the
                            ' MySQL form leaves them bare; both insert the same values.
                            If blnIsMySql = False Then
                                strSql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(LicenseLocation) & "','" & SqlText(objApiResponse.RespObj.UserPassword) & "','" & SqlText(ServerMachineName) & "','" & SqlText(Environment.MachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strThisMachineSiteKeyServer) & "','" & SqlText(objApiResponse.RespObj.EncLicDetail) & "'," & IIf(objLkeyDtls.IsLicenseBlocked, 1, 0) & "," & IIf(objLkeyDtls.IsMultiuser, 1, 0) & ")"
                            Else
                                strSql = "Insert into RegistrationDetails(UserID,Location,Password,LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(LicenseLocation) & "','" & SqlText(objApiResponse.RespObj.UserPassword) & "','" & SqlText(ServerMachineName) & "','" & SqlText(Environment.MachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strThisMachineSiteKeyServer) & "','" & SqlText(objApiResponse.RespObj.EncLicDetail) & "'," & IIf(objLkeyDtls.IsLicenseBlocked, 1, 0) & "," & IIf(objLkeyDtls.IsMultiuser, 1, 0) & ")"
                            End If
                            ' The row is inserted only when EncLicDetail was non-empty and
                            ' decoded.
                            RunSql(strSql)

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Dim strException As String = ex.Message.ToString & " " & ex.StackTrace.ToString
            Dim Source As String = "clsLicenseDtls - CheckLicenseFormDB"
            ' Logged under this source label and reported; the exception is not rethrown, so
            ' awaiting callers always see a completed Task.
            ClsError.LogError(Source)
            ClsError.ReportErrors()
        End Try
    End Function
    ''' <summary>
    ''' Reports whether a public web page can be opened over HTTP. It returns True as soon as the
    ''' response stream opens, and False on any exception, such as no network, a name lookup failure
    ''' or an HTTP error status.
    ''' </summary>
    Public Async Function CheckForInternetConnection() As Task(Of Boolean)
        Try
            ' Same 10 ms hand-back to the caller; after it OpenRead runs synchronously and holds
            ' the thread until the server answers or the request fails.
            Await Task.Delay(10)
            Using client = New Net.WebClient()
                ' No content is read, and the Using blocks dispose of the stream and client even
                ' on the early Return.
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function
End Class
