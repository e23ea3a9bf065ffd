' Stand-in for the vendor library CISPLLicense: the client of the licence server, the machine
' binding and the licence-data crypto. The licence server can't be reached and this stand-in
' always refuses: every call answers as an unreachable server, no site key is computed, and no
' licence data is ever decrypted, so nothing here can make a licence pass. Only the members the
' programs call are here.
Namespace CISPLLicense

    Public Class TxnResp
        Public Property IsSuccess As Boolean
        Public Property ErrorCode As String = ""
        Public Property TxnOutcome As String = ""
    End Class

    Public Class TxnRespWithObj(Of T)
        Inherits TxnResp
        Public Property RespObj As T
    End Class

    ' What the licence server sends for a user (the JSON of an exported licence file too).
    Public Class RegistrationDetails
        Public UserId, UserPassword, EncLicDetail As String
    End Class

    ' The decrypted licence; never produced by this stand-in.
    Public Class LicenseDetailsV2
        Public PN, Ver, LO, FE As String
        Public IsLicenseBlocked, IsMultiuser As Boolean
    End Class

    Public Class TDSLicenseFeatures
        Public NoOfTransaction As String
    End Class

    ' Body of the portal's challan (CSI) download request, and its answer.
    Public Class CSIRequest
        Public formData As FormDataDetail
        Public header As HeaderDetail
        Public Class FormDataDetail
            Public pan, fromDate, toDate As String
        End Class
        Public Class HeaderDetail
        End Class
    End Class

    Public Class CSIFileResp
        Public csiResponse As String
    End Class

    Public Class TPCrypto
        ' Licence data can't be read by this build: it refuses as a wrong key would.
        Public Shared Function AesDecryptBase64ToUTF8(ByVal Data As String, ByVal Key As String) As String
            Throw New System.Security.Cryptography.CryptographicException("Licence data can't be read.")
        End Function
        Public Shared Function GetHashKey(ByVal Value As String) As String
            Return ""
        End Function
    End Class

    Public Class LicenseKey
        Public Shared Function GetServerBoundSiteKey() As String
            Return ""
        End Function
    End Class

    ' The licence server: unreachable, so every request is refused.
    Public Class RegistrationApi
        Private Shared Function Refused(Of R As {TxnResp, New})() As R
            Return New R With {.IsSuccess = False, .ErrorCode = "503", .TxnOutcome = "Licence server can't be reached"}
        End Function
        Public Shared Function GetLicenseByUserID(ByVal UserID As String, ByVal Password As String, ByVal SiteKey As String, ByVal Location As String, ByVal ProductName As String, ByVal IsCloud As Boolean, ByVal MachineName As String) As TxnRespWithObj(Of RegistrationDetails)
            Return Refused(Of TxnRespWithObj(Of RegistrationDetails))()
        End Function
        Public Shared Function GetLicenseByTPCRN(ByVal TPCRN As String, ByVal SiteKey As String, ByVal Location As String, ByVal ProductName As String, ByVal MachineName As String, ByVal IsCloud As Boolean) As TxnRespWithObj(Of RegistrationDetails)
            Return Refused(Of TxnRespWithObj(Of RegistrationDetails))()
        End Function
        Public Shared Function SurrenderLicense(ByVal UserID As String, ByVal Password As String, ByVal ProductName As String, ByVal SiteKey As String, ByVal Location As String) As TxnResp
            Return Refused(Of TxnResp)()
        End Function
    End Class

End Namespace
