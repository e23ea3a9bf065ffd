' Completed from the generated WCF proxy of the SMS gateway service (BSWS): the message types and
' the client. The gateway can't be reached from here: the client's endpoint is the appSettings key
' "BSWS.BSWSSoap", and without one it points at this machine (127.0.0.1), so a call fails as an
' unreachable service does.
Namespace BSWS

    ''' <summary>
    ''' The Namespace and each Action string have to match what the service expects.
    ''' BasicHttpBinding sends the Action as the SOAPAction header, so changing either one leaves
    ''' the service unable to match the call to an operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://businesssms.co.in/", ConfigurationName:="BSWS.BSWSSoap")> _
    Public Interface BSWSSoap

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/BSAcIsDynamicSenderID", ReplyAction:="*")> _
        Function BSAcIsDynamicSenderID(ByVal request As BSAcIsDynamicSenderIDRequest) As BSAcIsDynamicSenderIDResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/BSAcBalance", ReplyAction:="*")> _
        Function BSAcBalance(ByVal request As BSAcBalanceRequest) As BSAcBalanceResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/BSAcBalanceExt", ReplyAction:="*")> _
        Function BSAcBalanceExt(ByVal request As BSAcBalanceExtRequest) As BSAcBalanceExtResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/BSChangePwd", ReplyAction:="*")> _
        Function BSChangePwd(ByVal request As BSChangePwdRequest) As BSChangePwdResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/SubmitSMS", ReplyAction:="*")> _
        Function SubmitSMS(ByVal request As SubmitSMSRequest) As SubmitSMSResponse

        ''' <summary>
        ''' SubmitSMSDLT is the only operation whose request and response types carry body members,
        ''' and the only one the client class wraps in a method.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/SubmitSMSDLT", ReplyAction:="*")> _
        Function SubmitSMSDLT(ByVal request As SubmitSMSDLTRequest) As SubmitSMSDLTResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/SubmitSMSI", ReplyAction:="*")> _
        Function SubmitSMSI(ByVal request As SubmitSMSIRequest) As SubmitSMSIResponse
    End Interface

    ' Messages of the operations the programs don't call: left without members.
    Public Class BSAcIsDynamicSenderIDRequest : End Class
    Public Class BSAcIsDynamicSenderIDResponse : End Class

    Public Class BSAcBalanceRequest : End Class
    Public Class BSAcBalanceResponse : End Class

    Public Class BSAcBalanceExtRequest : End Class
    Public Class BSAcBalanceExtResponse : End Class

    Public Class BSChangePwdRequest : End Class
    Public Class BSChangePwdResponse : End Class

    Public Class SubmitSMSRequest : End Class
    Public Class SubmitSMSResponse : End Class

    Public Class SubmitSMSIRequest : End Class
    Public Class SubmitSMSIResponse : End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="SubmitSMSDLT", WrapperNamespace:="http://businesssms.co.in/", IsWrapped:=True)> _
    Partial Public Class SubmitSMSDLTRequest
        ''' <summary>
        ''' The wrapped body is one SubmitSMSDLT element holding these fields, written in the
        ''' sequence given by Order 0 through 10. A new or moved field must keep that numbering in
        ''' line with the sequence the service reads.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=0)> Public strUser As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=1)> Public strPassword As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=2)> Public strRecip As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=3)> Public strMsgText As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=4)> Public strSubmitSchedule As String
        ''' <summary>
        ''' Being a Byte limits the retry value to 0 to 255. If a caller converts a larger Integer
        ''' to Byte, an OverflowException is thrown before any request is built.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=5)> Public bytRetryForMin As Byte
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=6)> Public strSenderID As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=7)> Public strPEID As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=8)> Public strHeaderID As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=9)> Public strReserved As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=10)> Public strTemplateID As String
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="SubmitSMSDLTResponse", WrapperNamespace:="http://businesssms.co.in/", IsWrapped:=True)> _
    Partial Public Class SubmitSMSDLTResponse
        ''' <summary>
        ''' The reply comes back as a raw XmlElement with no typed parsing here. Callers read any
        ''' status or message ID from its XML themselves.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://businesssms.co.in/", Order:=0)> Public SubmitSMSDLTResult As System.Xml.XmlElement
    End Class

    Partial Public Class BSWSSoapClient
        Inherits System.ServiceModel.ClientBase(Of BSWSSoap)

        ''' <summary>
        ''' The binding and address are built in code, so no endpoint section of the config file is
        ''' read. The If operator falls back to the local URL only when the appSettings key is
        ''' absent. A default BasicHttpBinding has no security mode, so it accepts only http
        ''' addresses and rejects an https one when the client is constructed.
        ''' </summary>
        Public Sub New()
            MyBase.New(New System.ServiceModel.BasicHttpBinding(), New System.ServiceModel.EndpointAddress(If(Global.System.Configuration.ConfigurationManager.AppSettings("BSWS.BSWSSoap"), "http://127.0.0.1/BSWS.asmx")))
        End Sub

        ''' <summary>
        ''' The method flattens eleven positional arguments into one request message, sends it, and
        ''' returns only the result element. The argument order here must stay in step with the
        ''' field order in SubmitSMSDLTRequest, or values end up in the wrong fields.
        ''' </summary>
        Public Function SubmitSMSDLT(ByVal strUser As String, ByVal strPassword As String, ByVal strRecip As String, ByVal strMsgText As String, ByVal strSubmitSchedule As String, ByVal bytRetryForMin As Byte, ByVal strSenderID As String, ByVal strPEID As String, ByVal strHeaderID As String, ByVal strReserved As String, ByVal strTemplateID As String) As System.Xml.XmlElement
            ' The first access to Channel creates and opens the channel. A gateway that can't be
            ' reached surfaces here as a communication exception, and a SOAP fault from the
            ' service is thrown as a FaultException. Neither is caught, so both reach the caller.
            Return MyBase.Channel.SubmitSMSDLT(New SubmitSMSDLTRequest With {.strUser = strUser, .strPassword = strPassword, .strRecip = strRecip, .strMsgText = strMsgText, .strSubmitSchedule = strSubmitSchedule, .bytRetryForMin = bytRetryForMin, .strSenderID = strSenderID, .strPEID = strPEID, .strHeaderID = strHeaderID, .strReserved = strReserved, .strTemplateID = strTemplateID}).SubmitSMSDLTResult
        End Function
    End Class

End Namespace
