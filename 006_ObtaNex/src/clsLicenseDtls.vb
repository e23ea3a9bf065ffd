' Reads the license rows stored in the RegistrationDetails table, decrypts each stored license
' with a site key, and copies the result into shared license globals such as LicenseType,
' LicenseFY, IsLicenseBlocked, IsLicenseMultiuser and LicenseProduct. CheckLicenseFromDB is the
' entry point. It chooses a row by three tests: whether the database is a cloud server, whether
' this computer is the named server, and whether the server's license is multiuser. When the
' stored year is older or no row fits, it falls back to CheckOnlineLicense, which fetches a
' license from RegistrationApi and writes it back to the table by update or insert, so later runs
' find it locally. The constructor must run after the assessee form's year list is filled, because
' every year comparison uses that list's first item.
Imports CISPLLicense
Imports Newtonsoft.Json

Public Class clsLicenseDtls

    ''' <summary>
    ''' Starts empty and is filled at most once per instance from LicenseKey.GetServerBoundSiteKey.
    ''' It is the decryption key for rows owned by this computer and the key sent when this computer
    ''' is registered against a server's license.
    ''' </summary>
    Private strThisMachineSiteKey As String = ""

    Private strProductFY As String 'FY necessary to identify the fslash
    ''' <summary>
    ''' Takes the first entry of the year combo box as the product year. The form must already be
    ''' loaded and its list must hold at least one item, or Items(0) throws. Every license check
    ''' below compares against it as a plain string, so both years must use the same text format for
    ''' the ordering to hold.
    ''' </summary>
    Public Sub New()
        strProductFY = frmAssesseeIndex.cboFY.Items(0)
    End Sub


    ''' <summary>
    ''' Resolves the license for this computer from the local table and sets the shared license
    ''' globals. It calls CheckOnlineLicense when the stored year is older than the product year, or
    ''' when this computer has no usable row of its own. Any exception is logged and reported
    ''' without being rethrown, so globals keep whatever was set before the failure.
    ''' </summary>
    Public Sub CheckLicenseFromDB(ByVal ServerMachineName As String)
        Try
            ''***************************************************************************
            ''REGISTRATION
            ''License key functions :Start
            ''****************************************************************************

            If strThisMachineSiteKey = "" Then
                ' A failure to get the key is swallowed and the key stays empty, so the SiteKey
                ' filters below then match only rows whose SiteKey is also empty.
                Try
                    strThisMachineSiteKey = LicenseKey.GetServerBoundSiteKey()
                    ' Stores the key in application settings, with the computer name as the
                    ' setting name.
                    AddUpdateApplicationSetting(SystemInformation.ComputerName, strThisMachineSiteKey)
                Catch ex As Exception
                End Try
            End If
            ' The database counts as cloud only when a ServerType setting exists and its value is
            ' exactly CloudServer; a missing setting means not cloud.
            Dim IsCloudDB As Boolean = False
            If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'").Length > 0 Then

                If dsApplicationSetting.Tables(0).Select("KeyName ='ServerType'")(0)("KeyValue") = "CloudServer" Then
                    IsCloudDB = True
                End If
            End If
            ' Names are compared case-insensitively. blnClient is only ever set True here and
            ' never reset, so a True left by an earlier call persists.
            If UCase(ServerMachineName) <> UCase(SystemInformation.ComputerName) Then
                blnClient = True
            End If

            Dim ssql As String

            ssql = "Select * from RegistrationDetails"
            Dim dtregdets As DataTable = Connect.GetTable(ssql)
            ' Only the first row's password is tested. If it is empty, both the in-memory copy and
            ' every database row are cleared, so the count check below fails and control goes to
            ' the TPCRN lookup branch.
            If dtregdets.Rows.Count > 0 Then
                If dtregdets.Rows(0)("password").ToString = "" Then
                    dtregdets.Clear()
                    ssql = "Delete from RegistrationDetails"
                    Connect.RunSql(ssql)
                End If
            End If
            If dtregdets.Rows.Count > 0 Then
                ' On a cloud database only the first row is used, decrypted with that row's own
                ' SiteKey. The license is then refreshed online, and Exit Sub skips all the
                ' machine-name matching below.
                If IsCloudDB Then
                    Dim r As DataRow = dtregdets.Rows(0)
                    Dim UserID As String = r("UserID").ToString()
                    Dim Password As String = r("Password").ToString()
                    If Not String.IsNullOrEmpty(r("LicenseKey").ToString()) Then
                        ' Substring(3) drops the first three characters of the stored key before
                        ' the base64 AES decryption. Every stored and downloaded key in this class
                        ' is handled the same way.
                        Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(r("LicenseKey").ToString().Substring(3), r("SiteKey").ToString()))
                        LicenseProductName = tempLicDtl.PN 'TaxpayerType
                        ProductName()
                        ' When Ver is longer than five characters, LicenseAY takes the four
                        ' characters starting at index 5. For a nine-character Ver, these are its
                        ' last four characters.
                        If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                        LicenseFY = tempLicDtl.Ver 'FinancialYear
                        LicenseLocation = tempLicDtl.LO 'Location
                        If tempLicDtl.IsLicenseBlocked Then
                            IsLicenseBlocked = True
                        Else
                            IsLicenseBlocked = False
                        End If
                        If tempLicDtl.IsMultiuser Then
                            IsLicenseMultiuser = True
                        Else
                            IsLicenseMultiuser = False
                        End If
                        ' Years compare as strings. A year not older than the product year, and
                        ' not blocked, is licensed. An older unblocked year triggers an online
                        ' check using the row's password, but only when LicensePWD is not set yet.
                        ' A blocked license becomes demo.
                        If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                            LicenseType = License_Type.LIC_VERSION
                        ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                            If Not String.IsNullOrEmpty(LicenseFY) Then
                                If LicensePWD Is Nothing Then LicensePWD = Password
                                CheckOnlineLicense(UserID, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                            End If
                        Else
                            LicenseType = License_Type.DEMO_ACTIVE
                        End If
                        LicenseSiteKeyComputerName = Environment.MachineName
                        ' This call runs whichever branch was taken above, so the final globals
                        ' come from the service response whenever it succeeds.
                        CheckOnlineLicense(UserID, Password, strThisMachineSiteKey, tempLicDtl.LO, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                    End If
                    Exit Sub
                End If
                ' Local case: the server name is empty, or, trimmed and uppercased, it equals the
                ' machine name as returned. This computer is then expected to own a row keyed by
                ' its own site key.
                If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim().ToUpper() = Environment.MachineName Then
                    ' If no row carries this computer's key, nothing is set in this branch and the
                    ' globals keep their earlier values.
                    Dim rowsArray() As DataRow = dtregdets.Select("SiteKey='" & FilterText(strThisMachineSiteKey) & "'")
                    If rowsArray.Length > 0 Then
                        'servermachinename and server site key name are same then
                        Dim dr As DataRow = dtregdets.Select("SiteKey='" & FilterText(strThisMachineSiteKey) & "'")(0)
                        LicenseUserId = dr("UserID").ToString()
                        LicenseSiteKey = dr("SiteKey").ToString()
                        LicenseTPCRN = dr("TPCRN").ToString()
                        LicensePWD = dr("Password").ToString() 'User password
                        If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                            ' Decrypts with this computer's key, because the matching row was
                            ' selected by that key.
                            Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), strThisMachineSiteKey))
                            ' A deserialization result of Nothing sends the check straight to demo
                            ' mode.
                            If IsNothing(tempLicDtl) Then
                                LicenseType = License_Type.DEMO_ACTIVE
                            Else
                                LicenseProductName = tempLicDtl.PN 'TaxpayerType
                                ProductName()
                                If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                                LicenseFY = tempLicDtl.Ver 'FinancialYear
                                LicenseLocation = tempLicDtl.LO 'Location
                                ' The FE text is parsed as a second JSON document. A result of
                                ' Nothing skips the transaction-limit step.
                                Dim licftr As TDSLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(tempLicDtl.FE)
                                If Not IsNothing(licftr) Then
                                    ' Only a count above 200000 raises the limit. For example,
                                    ' 250000 replaces the limit, while 150000, or a non-numeric
                                    ' value for which Val gives 0, leaves it unchanged.
                                    If Val(licftr.NoOfTransaction) > 200000 Then
                                        lnMaxNumberOfTransactionSupportInETDSCorporate = Val(licftr.NoOfTransaction)
                                    End If
                                End If
                                If tempLicDtl.IsLicenseBlocked Then
                                    IsLicenseBlocked = True
                                Else
                                    IsLicenseBlocked = False
                                End If
                                If tempLicDtl.IsMultiuser Then
                                    IsLicenseMultiuser = True
                                Else
                                    IsLicenseMultiuser = False
                                End If
                                If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                    LicenseType = License_Type.LIC_VERSION
                                    If Not String.IsNullOrEmpty(LicenseFY) Then
                                        ' Limits the online refresh to once per day. A setting
                                        ' named after the computer with Checked appended holds the
                                        ' date of the last check, and a match with today clears
                                        ' bln.
                                        Dim bln As Boolean = True
                                        If dsApplicationSetting.Tables(0).Select("KeyName ='" & FilterText(SystemInformation.ComputerName()) & "Checked'").Length > 0 Then
                                            ' The + joins the two quoted parts inside the
                                            ' DataTable expression, giving the same setting name
                                            ' that was tested on the line above.
                                            Dim dt As String = dsApplicationSetting.Tables(0).Select("KeyName ='" & FilterText(SystemInformation.ComputerName()) & "'+'Checked'")(0)("KeyValue")
                                            If IsDate(dt) Then
                                                If CDate(dt) = CDate(Format(Date.Now.Date, "dd/MM/yyyy")) Then
                                                    bln = False
                                                End If
                                            End If
                                        End If
                                        ' The online refresh runs only when a connection test
                                        ' succeeds and today's check has not been done yet.
                                        If CheckForInternetConnection() And bln Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, IsCloudDB, True)
                                            ' The date is saved only after the online call
                                            ' returns, in dd/MM/yyyy form, which IsDate and CDate
                                            ' must parse back on the next run.
                                            AddUpdateApplicationSetting(SystemInformation.ComputerName() & "Checked", Format(Date.Now.Date, "dd/MM/yyyy"))
                                        End If
                                    End If
                                ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                    ' An older unblocked license year still counts as licensed. It
                                    ' is refreshed online only when the connection test succeeds;
                                    ' otherwise it stays as loaded.
                                    LicenseType = License_Type.LIC_VERSION
                                    If Not String.IsNullOrEmpty(LicenseFY) Then
                                        If CheckForInternetConnection() Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, IsCloudDB, True)
                                        Else
                                            LicenseType = License_Type.LIC_VERSION
                                        End If
                                    End If
                                Else
                                    LicenseType = License_Type.DEMO_ACTIVE
                                End If
                                ' Records the server name as the site-key computer for this local
                                ' license.
                                LicenseSiteKeyComputerName = ServerMachineName
                            End If
                        End If
                    End If

                ElseIf blnClient Then
                    'Check if this Server Machine has License
                    Dim rowsArray() As DataRow = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKeyComputerName='" & FilterText(ServerMachineName) & "'")
                    ' Client case. A row whose license and site-key computer names both equal the
                    ' server marks a license that the server holds under its own key.
                    If rowsArray.Length > 0 Then
                        'servermachinename and server site key name are same then
                        Dim dr As DataRow = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKeyComputerName='" & FilterText(ServerMachineName) & "'")(0)
                        ' Multiuser is read from the stored column as the text 1. Only then does a
                        ' client reuse the server's row and the server's key.
                        If dr("IsMultiuser").ToString = "1" Then
                            LicenseUserId = dr("UserID").ToString()
                            LicenseSiteKey = dr("SiteKey").ToString()
                            LicenseTPCRN = dr("TPCRN").ToString()
                            LicensePWD = dr("Password").ToString() 'User password
                            If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                                ' Decrypts with the row's SiteKey, which is the server's key, not
                                ' this computer's.
                                Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), LicenseSiteKey))
                                LicenseProductName = tempLicDtl.PN 'TaxpayerType
                                ProductName()
                                If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                                LicenseFY = tempLicDtl.Ver 'FinancialYear
                                LicenseLocation = tempLicDtl.LO 'Location
                                If tempLicDtl.IsLicenseBlocked Then
                                    IsLicenseBlocked = True
                                Else
                                    IsLicenseBlocked = False
                                End If
                                If tempLicDtl.IsMultiuser Then
                                    IsLicenseMultiuser = True
                                Else
                                    IsLicenseMultiuser = False
                                End If
                                If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                    LicenseType = License_Type.LIC_VERSION
                                ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                    LicenseType = License_Type.LIC_VERSION
                                    If Not String.IsNullOrEmpty(LicenseFY) Then
                                        CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, IsCloudDB, True)
                                    End If
                                Else
                                    LicenseType = License_Type.DEMO_ACTIVE
                                End If
                                ' The key belongs to the server, so the server is recorded as the
                                ' site-key computer.
                                LicenseSiteKeyComputerName = ServerMachineName
                            End If
                        Else
                            'CHECK FOR single user license
                            rowsArray = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKey='" & FilterText(strThisMachineSiteKey) & "'")
                            ' A single-user server license is usable here only if a row pairs the
                            ' server name with this computer's own site key.
                            If rowsArray.Length > 0 Then
                                dr = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKey='" & FilterText(strThisMachineSiteKey) & "'")(0)
                                LicenseUserId = dr("UserID").ToString()
                                LicenseSiteKey = dr("SiteKey").ToString()
                                LicenseTPCRN = dr("TPCRN").ToString()
                                LicensePWD = dr("Password").ToString() 'User password
                                If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                                    Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), LicenseSiteKey))
                                    LicenseProductName = tempLicDtl.PN 'TaxpayerType
                                    ProductName()
                                    If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                                    LicenseFY = tempLicDtl.Ver 'FinancialYear
                                    LicenseLocation = tempLicDtl.LO 'Location
                                    ' Applies the same feature rule as the local branch: a
                                    ' NoOfTransaction above 200000 raises the limit.
                                    Dim licftr As TDSLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(tempLicDtl.FE)
                                    If Not IsNothing(licftr) Then
                                        If Val(licftr.NoOfTransaction) > 200000 Then
                                            lnMaxNumberOfTransactionSupportInETDSCorporate = Val(licftr.NoOfTransaction)
                                        End If
                                    End If
                                    If tempLicDtl.IsLicenseBlocked Then
                                        IsLicenseBlocked = True
                                    Else
                                        IsLicenseBlocked = False
                                    End If
                                    If tempLicDtl.IsMultiuser Then
                                        IsLicenseMultiuser = True
                                    Else
                                        IsLicenseMultiuser = False
                                    End If
                                    If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                        LicenseType = License_Type.LIC_VERSION
                                    ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                        LicenseType = License_Type.LIC_VERSION
                                        If Not String.IsNullOrEmpty(LicenseFY) Then CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                                    Else
                                        LicenseType = License_Type.DEMO_ACTIVE
                                    End If
                                    ' Recorded against this computer, because its own key
                                    ' decrypted the row.
                                    LicenseSiteKeyComputerName = Environment.MachineName
                                End If
                            Else
                                'NO License found for this computer on the server. Create a entry with this siteKey against this swerverName
                                dr = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "'")(0)
                                ' No row holds this computer's key. The first row licensed on the
                                ' server supplies the user id and password, and CheckOnlineLicense
                                ' requests a license bound to this computer's site key, then
                                ' inserts it into the table.
                                Dim userid As String = dr("UserID").ToString()
                                Dim password As String = dr("Password").ToString()
                                If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                                    ' This row is decrypted with its own SiteKey only to read LO
                                    ' for the online request.
                                    Dim tmplicdetails As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), dr("SiteKey").ToString()))
                                    CheckOnlineLicense(userid, password, strThisMachineSiteKey, tmplicdetails.LO, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                                End If
                            End If
                        End If
                    Else
                        ' The server has no self-keyed row. This looks for a row licensed on the
                        ' server under this computer's key, the same test as the single-user path
                        ' above.
                        rowsArray = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKey='" & FilterText(strThisMachineSiteKey) & "'")
                        If rowsArray.Length > 0 Then
                            'servermachinename and server site key name are same then
                            Dim dr As DataRow = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "' And SiteKey='" & FilterText(strThisMachineSiteKey) & "'")(0)
                            LicenseUserId = dr("UserID").ToString()
                            LicenseSiteKey = dr("SiteKey").ToString()
                            LicenseTPCRN = dr("TPCRN").ToString()
                            LicensePWD = dr("Password").ToString() 'User password
                            If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                                Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), LicenseSiteKey))
                                LicenseProductName = tempLicDtl.PN 'TaxpayerType
                                ProductName()
                                If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                                LicenseFY = tempLicDtl.Ver 'FinancialYear
                                LicenseLocation = tempLicDtl.LO 'Location
                                Dim licftr As TDSLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(tempLicDtl.FE)
                                If Not IsNothing(licftr) Then
                                    If Val(licftr.NoOfTransaction) > 200000 Then
                                        lnMaxNumberOfTransactionSupportInETDSCorporate = Val(licftr.NoOfTransaction)
                                    End If
                                End If
                                If tempLicDtl.IsLicenseBlocked Then
                                    IsLicenseBlocked = True
                                Else
                                    IsLicenseBlocked = False
                                End If
                                If tempLicDtl.IsMultiuser Then
                                    IsLicenseMultiuser = True
                                Else
                                    IsLicenseMultiuser = False
                                End If
                                If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                    LicenseType = License_Type.LIC_VERSION
                                ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                    'CHECK IF LicenseFY is of previous year
                                    LicenseType = License_Type.LIC_VERSION
                                    ' For an older year the license stays LIC_VERSION, and an
                                    ' online refresh is attempted without first testing the
                                    ' connection.
                                    If Not String.IsNullOrEmpty(LicenseFY) Then CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                                Else
                                    LicenseType = License_Type.DEMO_ACTIVE
                                End If
                                LicenseSiteKeyComputerName = Environment.MachineName
                            End If
                        Else
                            'No entry found for this server machine with this computer's sitekey populate Current machine with demo licenseinfo and create a corresponding record for this machine
                            rowsArray = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "'")
                            ' Fallback as in the single-user path: any row licensed on the server
                            ' lends its credentials to register this computer online. With no such
                            ' row, nothing is set.
                            If rowsArray.Length > 0 Then
                                Dim dr As DataRow = dtregdets.Select("LicenseComputerName='" & FilterText(ServerMachineName) & "'")(0)
                                Dim userid As String = dr("UserID").ToString()
                                Dim password As String = dr("Password").ToString()
                                If Not String.IsNullOrEmpty(dr("LicenseKey").ToString()) Then
                                    Dim tmplicdetails As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(dr("LicenseKey").ToString().Substring(3), dr("SiteKey").ToString()))
                                    CheckOnlineLicense(userid, password, strThisMachineSiteKey, tmplicdetails.LO, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                                End If
                            End If
                        End If
                    End If

                    ' On MySQL without a cloud database, this runs last in the client branch. It
                    ' can therefore override whatever the branches above set.
                    If blnIsMySql And Not IsCloudDB Then
                        If dtregdets.Rows.Count > 0 Then
                            Dim r As DataRow = dtregdets.Rows(0)
                            ' Applies only when the first table row has a site key and is marked
                            ' multiuser; otherwise the earlier result stands.
                            If r("SiteKey").ToString <> "" And r("IsMultiuser").ToString = "1" Then
                                LicenseUserId = r("UserID").ToString()
                                LicenseSiteKey = r("SiteKey").ToString()
                                LicenseTPCRN = r("TPCRN").ToString()
                                LicensePWD = r("Password").ToString() 'User password
                                If Not String.IsNullOrEmpty(r("LicenseKey").ToString()) Then
                                    Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(r("LicenseKey").ToString().Substring(3), LicenseSiteKey))
                                    LicenseProductName = tempLicDtl.PN 'TaxpayerType
                                    ProductName()
                                    If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                                    LicenseFY = tempLicDtl.Ver 'FinancialYear
                                    LicenseLocation = tempLicDtl.LO 'Location
                                    If tempLicDtl.IsLicenseBlocked Then
                                        IsLicenseBlocked = True
                                    Else
                                        IsLicenseBlocked = False
                                    End If
                                    If tempLicDtl.IsMultiuser Then
                                        IsLicenseMultiuser = True
                                    Else
                                        IsLicenseMultiuser = False
                                    End If
                                    If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                        LicenseType = License_Type.LIC_VERSION
                                    ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                        LicenseType = License_Type.LIC_VERSION
                                        If Not String.IsNullOrEmpty(LicenseFY) Then
                                            CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, ServerMachineName, True, IsCloudDB, True)
                                        End If
                                    Else
                                        LicenseType = License_Type.DEMO_ACTIVE
                                    End If
                                    ' Records the server as the site-key computer, since the
                                    ' server's key decrypted the row.
                                    LicenseSiteKeyComputerName = ServerMachineName
                                End If

                            End If
                        End If
                    End If
                End If
            Else
                ' No rows at all, or all were just deleted. For the local machine, the license is
                ' fetched by TPCRN from the service. For any other server name nothing happens,
                ' and the globals keep their prior values.
                If String.IsNullOrEmpty(ServerMachineName) Or ServerMachineName.Trim().ToUpper() = Environment.MachineName Then
                    Dim strPWD As String = strThisMachineSiteKey.ToString
                    ' LicenseTPCRN and LicenseLocation are globals read as they stand at call
                    ' time. This computer's site key is sent in the password position and is also
                    ' used below as the decryption key.
                    Dim registrationResp As TxnRespWithObj(Of RegistrationDetails) = RegistrationApi.GetLicenseByTPCRN(LicenseTPCRN, strPWD, LicenseLocation, ApiProductName, Environment.MachineName, IsCloudDB)
                    If registrationResp.IsSuccess And Not IsNothing(registrationResp.RespObj) Then
                        LicenseUserId = registrationResp.RespObj.UserId.ToString()
                        LicensePWD = registrationResp.RespObj.UserPassword.ToString() 'User password
                        LicenseSiteKey = strPWD
                        If Not String.IsNullOrEmpty(registrationResp.RespObj.EncLicDetail) Then
                            ' The downloaded license is decrypted with this computer's key,
                            ' matching the key sent in the request.
                            Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(registrationResp.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                            LicenseProductName = tempLicDtl.PN 'TaxpayerType
                            ProductName()
                            If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                            LicenseFY = tempLicDtl.Ver 'FinancialYear
                            LicenseLocation = tempLicDtl.LO 'Location
                            Dim licftr As TDSLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(tempLicDtl.FE)
                            If Not IsNothing(licftr) Then
                                If Val(licftr.NoOfTransaction) > 200000 Then
                                    lnMaxNumberOfTransactionSupportInETDSCorporate = Val(licftr.NoOfTransaction)
                                End If
                            End If
                            If tempLicDtl.IsLicenseBlocked Then
                                IsLicenseBlocked = True
                            Else
                                IsLicenseBlocked = False
                            End If
                            If tempLicDtl.IsMultiuser Then
                                IsLicenseMultiuser = True
                            Else
                                IsLicenseMultiuser = False
                            End If
                            If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                                LicenseType = License_Type.LIC_VERSION
                            ElseIf LicenseFY < strProductFY And Not IsLicenseBlocked Then
                                LicenseType = License_Type.LIC_VERSION
                                If Not String.IsNullOrEmpty(LicenseFY) Then
                                    CheckOnlineLicense(LicenseUserId, LicensePWD, LicenseSiteKey, LicenseLocation, ServerMachineName, Environment.MachineName, True, IsCloudDB, True)
                                End If
                            Else
                                LicenseType = License_Type.DEMO_ACTIVE
                            End If
                            LicenseSiteKeyComputerName = Environment.MachineName
                            ' Table and column names are bracketed only for the non-MySQL syntax.
                            ' Both inserts store the same values, with the booleans written as 1
                            ' or 0.
                            If Not blnIsMySql Then
                                ssql = "Insert into [RegistrationDetails]([UserID],[Location],[Password],LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(LicenseLocation) & "','" & SqlText(registrationResp.RespObj.UserPassword) & "','" & SqlText(ServerMachineName) & "','" & SqlText(Environment.MachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strPWD) & "','" & SqlText(registrationResp.RespObj.EncLicDetail) & "'," & IIf(tempLicDtl.IsLicenseBlocked, 1, 0) & "," & IIf(tempLicDtl.IsMultiuser, 1, 0) & ")"
                            Else
                                ssql = "Insert into RegistrationDetails(UserID,Location,Password,LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(LicenseLocation) & "','" & SqlText(registrationResp.RespObj.UserPassword) & "','" & SqlText(ServerMachineName) & "','" & SqlText(Environment.MachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strPWD) & "','" & SqlText(registrationResp.RespObj.EncLicDetail) & "'," & IIf(tempLicDtl.IsLicenseBlocked, 1, 0) & "," & IIf(tempLicDtl.IsMultiuser, 1, 0) & ")"
                            End If
                            ' Saving the row lets the next call find it through the local branch
                            ' instead of the service.
                            Connect.RunSql(ssql)
                        End If
                    End If
                Else

                End If
            End If
            ''***************************************************************************
            ''REGISTRATION
            ''License key functions :END
            ''****************************************************************************
        Catch ex As Exception
            Dim str As String = ex.Message.ToString & " " & ex.StackTrace.ToString
            ' Errors are logged under this fixed label and reported through ClsError. Nothing is
            ' rethrown, so callers cannot tell that the check stopped early.
            Dim procName As String = "clsLicenseDtls - CheckLicenseFormDB"
            ClsError.LogError(procName)
            ClsError.ReportErrors()
        End Try
    End Sub
    ''' <summary>
    ''' Escapes a value for an SQL string literal by doubling single quotes; on MySQL it also
    ''' doubles backslashes, since MySQL string literals treat a backslash as an escape. For
    ''' example, a'b\c becomes a''b\c, or a''b\\c on MySQL.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim s As String = Replace(value, "'", "''")
        If blnIsMySql Then s = Replace(s, "\", "\\")
        Return s
    End Function
    ''' <summary>
    ''' Doubles single quotes only, which is the escape DataTable.Select filters use; for example,
    ''' a'b becomes a''b. Backslashes pass through unchanged, because filters do not treat them
    ''' specially.
    ''' </summary>
    Private Function FilterText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    ''' <summary>
    ''' Maps the license product-name text to a License_Product value for the three known names. Any
    ''' other name, including an empty one, leaves LicenseProduct as it was.
    ''' </summary>
    Private Sub ProductName()
        Select Case LicenseProductName
            Case "TaxPro e-TDS Professional"
                LicenseProduct = License_Product.ETDS_PROFESSIONAL
            Case "TaxPro e-TDS Corporate"
                LicenseProduct = License_Product.ETDS_CORPORATE
            Case "TaxPro e-TDS Standard"
                LicenseProduct = License_Product.ETDS_STANDARD

        End Select

    End Sub
    ''' <summary>
    ''' Fetches a user's license from RegistrationApi, decrypts it with the site key, sets the
    ''' shared globals and upserts the row keyed by user id, location and site key. A failure or
    ''' exception shows a message only when IsAutoRenewal is False. Every call from
    ''' CheckLicenseFromDB passes True, so those calls stay silent apart from the license-updated
    ''' notice.
    ''' </summary>
    Public Sub CheckOnlineLicense(ByVal strUserID As String, ByVal strPassword As String, ByVal strSiteKey As String, ByVal strLocation As String, ByVal LicenseMachineName As String, ByVal strSiteKeyMachineName As String, Optional ByVal ShowResponse As Boolean = False, Optional ByVal IsCloudDB As Boolean = False, Optional ByVal IsAutoRenewal As Boolean = False)
        Try
            ' ShowResponse is forced True here, so the caller's value has no effect and
            ' IsAutoRenewal alone decides whether errors are shown.
            ShowResponse = True
            ' Sets the process-wide protocol to TLS 1.2 before the service call. This affects
            ' every later connection the process opens through ServicePointManager.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12
            ' On a cloud database the passed site key is replaced by a hash of the user id, so
            ' every machine using that user id gets the same key.
            If IsCloudDB Then strSiteKey = TPCrypto.GetHashKey(strUserID)
            Dim sSql As String = ""
            sSql = "Select * from RegistrationDetails"
            ' The table is read before the service call, and the upsert below tests for an
            ' existing row against this snapshot.
            Dim dtregdets As DataTable = Connect.GetTable(sSql)
            Dim registrationResp As TxnRespWithObj(Of RegistrationDetails) = RegistrationApi.GetLicenseByUserID(strUserID, strPassword, strSiteKey, strLocation, ApiProductName, False, strSiteKeyMachineName)
            If registrationResp.IsSuccess And Not IsNothing(registrationResp.RespObj) Then
                LicenseUserId = registrationResp.RespObj.UserId.ToString()
                LicensePWD = registrationResp.RespObj.UserPassword.ToString() 'User password
                ' The key used in the request becomes the global key, and is used to decrypt the
                ' response and to key the row.
                LicenseSiteKey = strSiteKey
                Dim IsLicenseChanged As Boolean = False
                If Not String.IsNullOrEmpty(registrationResp.RespObj.EncLicDetail) Then
                    Dim tempLicDtl As LicenseDetailsV2 = JsonConvert.DeserializeObject(Of LicenseDetailsV2)(TPCrypto.AesDecryptBase64ToUTF8(registrationResp.RespObj.EncLicDetail.Substring(3), LicenseSiteKey))
                    LicenseProductName = tempLicDtl.PN 'TaxpayerType
                    ' An empty FE skips feature parsing. Otherwise a NoOfTransaction above 200000
                    ' raises the limit, as in CheckLicenseFromDB.
                    If tempLicDtl.FE <> "" Then
                        Dim licftr As TDSLicenseFeatures = JsonConvert.DeserializeObject(Of TDSLicenseFeatures)(tempLicDtl.FE)
                        If Not IsNothing(licftr) Then
                            If Val(licftr.NoOfTransaction) > 200000 Then
                                lnMaxNumberOfTransactionSupportInETDSCorporate = Val(licftr.NoOfTransaction)
                            End If
                        End If
                    End If
                    If tempLicDtl.Ver.Length > 5 Then
                        If tempLicDtl.Ver.Length > 5 Then LicenseAY = tempLicDtl.Ver.Substring(5, 4)
                    End If
                    ' Set whenever the new Ver differs from the current LicenseFY, including when
                    ' LicenseFY was still empty. This triggers the notice after the row is saved.
                    If LicenseFY <> tempLicDtl.Ver Then IsLicenseChanged = True
                    LicenseFY = tempLicDtl.Ver 'FinancialYear
                    ' The location from the license replaces the argument and is used as part of
                    ' the row key below.
                    strLocation = tempLicDtl.LO 'Location
                    If tempLicDtl.IsLicenseBlocked Then
                        IsLicenseBlocked = True
                    Else
                        IsLicenseBlocked = False
                    End If
                    If tempLicDtl.IsMultiuser Then
                        IsLicenseMultiuser = True
                    Else
                        IsLicenseMultiuser = False
                    End If
                    ' Both year branches give LIC_VERSION, so any unblocked license is licensed
                    ' whatever its year, and a blocked one becomes demo. For example, an older
                    ' year that is not blocked gives LIC_VERSION.
                    If LicenseFY >= strProductFY And Not IsLicenseBlocked Then
                        LicenseType = License_Type.LIC_VERSION
                    ElseIf LicenseFY <= strProductFY And Not IsLicenseBlocked Then
                        LicenseType = License_Type.LIC_VERSION
                    Else
                        LicenseType = License_Type.DEMO_ACTIVE
                    End If
                    LicenseSiteKeyComputerName = strSiteKeyMachineName.ToString
                    ' A row with the same user id, location and site key is updated in place,
                    ' keeping its stored password and TPCRN. Otherwise a new row is inserted with
                    ' the password from the response and the current global LicenseTPCRN.
                    If dtregdets.Select("UserID ='" & FilterText(LicenseUserId) & "' And Location='" & FilterText(strLocation) & "' And SiteKey='" & FilterText(LicenseSiteKey) & "'").Length > 0 Then
                        sSql = "Update RegistrationDetails Set LicenseComputerName ='" & SqlText(LicenseMachineName) & "', SiteKeyComputerName='" & SqlText(strSiteKeyMachineName) & "', LicenseKey='" & SqlText(registrationResp.RespObj.EncLicDetail) & "', BlockLicense=" & IIf(tempLicDtl.IsLicenseBlocked, 1, 0) & ", IsMultiuser =" & IIf(tempLicDtl.IsMultiuser, 1, 0) & " Where UserID ='" & SqlText(LicenseUserId) & "' And Location='" & SqlText(strLocation) & "' And SiteKey='" & SqlText(LicenseSiteKey) & "'"
                    Else
                        sSql = "Insert into RegistrationDetails(UserID,Location,Password,LicenseComputerName,SiteKeyComputerName,TPCRN,SiteKey,LicenseKey,BlockLicense,IsMultiuser) Values ('" & SqlText(LicenseUserId) & "','" & SqlText(strLocation) & "','" & SqlText(registrationResp.RespObj.UserPassword) & "','" & SqlText(LicenseMachineName) & "','" & SqlText(strSiteKeyMachineName) & "','" & SqlText(LicenseTPCRN) & "','" & SqlText(strSiteKey) & "','" & SqlText(registrationResp.RespObj.EncLicDetail) & "'," & IIf(tempLicDtl.IsLicenseBlocked, 1, 0) & "," & IIf(tempLicDtl.IsMultiuser, 1, 0) & ")"
                    End If
                    Connect.RunSql(sSql)
                End If
                ' The notice can appear only when a license detail was received, because
                ' IsLicenseChanged is set only inside that block.
                If IsLicenseChanged Then
                    MsgBox("Dear Valued Client Your License Updated for F.Y." & LicenseFY)
                End If
            Else
                ' A failed response shows the service's error code and outcome text, but only
                ' outside auto-renewal.
                If ShowResponse And Not IsAutoRenewal Then
                    MsgBox(registrationResp.ErrorCode & " - " & registrationResp.TxnOutcome)
                End If
            End If
        Catch ex As Exception
            If ShowResponse And Not IsAutoRenewal Then
                MsgBox(ex.Message)
            End If
            ' Exceptions are logged under this fixed label and reported through ClsError, and are
            ' not rethrown to the caller.
            Dim strProcName As String = "fromRegistrationNew - CheckOnlineLicense()"
            ClsError.LogError(strProcName)
            ClsError.ReportErrors()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True as soon as a read stream to a fixed public web address opens. Any exception,
    ''' such as no network or a name-resolution failure, gives False. Both Using blocks close the
    ''' stream and the client even on the early return.
    ''' </summary>
    Public Function CheckForInternetConnection() As Boolean
        Try
            Using client = New Net.WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function
End Class
