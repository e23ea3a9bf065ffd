' Stand-in for the vendor library TPITTDSTools, the client of the income-tax portal and TRACES
' services. Those services can't be reached from here: every call answers as an unreachable
' service would, with IsSuccess False and the connection error in TxnOutcome. Only the members
' the programs call are here.
Namespace TPITTDSTools

    Public Enum LType
        PAN
    End Enum

    Public Enum CCType
        Unclaimed
        PartiallyClaimed
    End Enum

    Public Class TxnResp
        Public Property IsSuccess As Boolean
        Public Property TxnOutcome As String = ""
        Public Property TxnResponse As String = ""
    End Class

    Public Class TxnRespWT
        Inherits TxnResp
        Public Property AT As String = ""
    End Class

    Public Class TxnRespWithReferenceID
        Inherits TxnRespWT
    End Class

    Public Class TxnRespWithObj(Of T)
        Inherits TxnResp
        Public Property RespObj As T
    End Class

    Public Class TxnRespWObj(Of T)
        Inherits TxnRespWithObj(Of T)
    End Class

    Public Class TPInfo
        Public PAN, AuthPanNo, AuthFirstName, AuthMiddleName, AuthLastName, OrganizationName, TanAllotmentDate As String
        Public Address1, Address2, Address3, Address4, Address5, Pincode, StateCode As String
        Public PrimaryMobileNo, SecondaryMobileNo, PrimaryEmail, SecondaryEmail, PhoneNo, Fax As String
    End Class

    Public Class TPFiledFormsInfo
        Public Property NewTDSTCSReturn As List(Of FormDetail)
        Public Class FormDetail
            Public Property FormCode As String
            Public Property FilingCount As Integer
        End Class
    End Class

    Public Class TPFiledFormResponse
        Public Property responseCount As Integer
        Public Property forms As List(Of FormDetail)
        Public Class FormDetail
            Public refYear, formTypeCd, financialQrtr, tempAckNo, ackNum, filingTypeCd, ackDt, verStatus As String
        End Class
    End Class

    Public Class LCaptchaRes
        Public id, image As String
    End Class

    Public Class PANResult
        Public PAN, NameAsPerPAN, PANStatus, AadharPANLinkingDate, ApplicabilityForITRFilerOrNonFiler As String
    End Class

    Public Class TChCsvResp
        Public fileName, base64Data As String
    End Class

    Public Class TaxProTools
        Public Sub New(ByVal UserID As String, ByVal Product As String, ByVal AppKey As String)
        End Sub

        ' The answer of a service that can't be reached.
        Private Shared Function Unreachable(Of R As {TxnResp, New})() As Task(Of R)
            ' The task this returns has already completed, so awaiting callers carry on at once
            ' with the failure, with no network wait or timeout as a real call to the remote
            ' services would have.
            Return Task.FromResult(New R With {.IsSuccess = False, .TxnOutcome = "Unable to connect to the remote server"})
        End Function

        Public Function GetTPToken(ByVal UserID As String, ByVal Password As String) As Task(Of TxnRespWithReferenceID)
            Return Unreachable(Of TxnRespWithReferenceID)()
        End Function
        Public Function DisconnectUser(ByVal UserID As String, ByVal Password As String, ByVal ReferenceID As String) As Task(Of TxnRespWithReferenceID)
            Return Unreachable(Of TxnRespWithReferenceID)()
        End Function
        Public Function TL(ByVal LoginType As LType, ByVal UserID As String, ByVal Password As String, ByVal TAN As String, ByVal CaptchaID As String, ByVal CaptchaText As String) As Task(Of TxnRespWT)
            Return Unreachable(Of TxnRespWT)()
        End Function
        Public Function DownloadCSI(ByVal TAN As String, ByVal Token As String, ByVal UserID As String, ByVal FromDate As String, ByVal ToDate As String) As Task(Of TxnResp)
            Return Unreachable(Of TxnResp)()
        End Function
        Public Function GetTaxpayerInfo(ByVal TAN As String, ByVal Token As String, ByVal UserID As String) As Task(Of TxnRespWithObj(Of TPInfo))
            Return Unreachable(Of TxnRespWithObj(Of TPInfo))()
        End Function
        Public Function GetAllFiledFormInfo(ByVal TAN As String, ByVal Token As String, ByVal UserID As String) As Task(Of TxnRespWithObj(Of TPFiledFormsInfo))
            Return Unreachable(Of TxnRespWithObj(Of TPFiledFormsInfo))()
        End Function
        Public Function GetFormFilingInfo(ByVal TAN As String, ByVal Token As String, ByVal UserID As String, ByVal FormCode As String, ByVal StartRow As String, ByVal PageSize As String) As Task(Of TxnRespWithObj(Of TPFiledFormResponse))
            Return Unreachable(Of TxnRespWithObj(Of TPFiledFormResponse))()
        End Function
        Public Function GetLCaptcha() As Task(Of TxnRespWObj(Of LCaptchaRes))
            Return Unreachable(Of TxnRespWObj(Of LCaptchaRes))()
        End Function
        Public Function TGetSPVCaptcha() As Task(Of TxnRespWObj(Of LCaptchaRes))
            Return Unreachable(Of TxnRespWObj(Of LCaptchaRes))()
        End Function
        Public Function TValidateSPVCaptcha(ByVal CaptchaID As String, ByVal CaptchaText As String) As Task(Of TxnResp)
            Return Unreachable(Of TxnResp)()
        End Function
        Public Function TValidatePAN(ByVal PAN As String, ByVal DOB As String) As Task(Of TxnRespWObj(Of PANResult))
            Return Unreachable(Of TxnRespWObj(Of PANResult))()
        End Function
        Public Function TDownloadChallanDetails(ByVal UserID As String, ByVal Password As String, ByVal TAN As String, ByVal Token As String, ByVal FromDate As String, ByVal ToDate As String, ByVal ChallanType As CCType) As Task(Of TxnRespWObj(Of TChCsvResp))
            Return Unreachable(Of TxnRespWObj(Of TChCsvResp))()
        End Function
        Public Function TDownloadBINDetails(ByVal UserID As String, ByVal Password As String, ByVal TAN As String, ByVal Token As String, ByVal FromDate As String, ByVal ToDate As String, ByVal ChallanType As CCType) As Task(Of TxnRespWObj(Of TChCsvResp))
            Return Unreachable(Of TxnRespWObj(Of TChCsvResp))()
        End Function
    End Class

End Namespace
