Namespace BSWS

    ''' <summary>
    ''' ConfigurationName must match the contract named by an endpoint in the application
    ''' configuration, or no endpoint is found for this contract. Namespace sets the XML namespace
    ''' of every message body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://businesssms.co.in/", ConfigurationName:="BSWS.BSWSSoap")> _
    Public Interface BSWSSoap

        ''' <summary>
        ''' Each Action must equal the SOAPAction the service expects for that operation;
        ''' ReplyAction "*" accepts a reply whatever its action header says.
        ''' </summary>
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

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/SubmitSMSDLT", ReplyAction:="*")> _
        Function SubmitSMSDLT(ByVal request As SubmitSMSDLTRequest) As SubmitSMSDLTResponse

        <System.ServiceModel.OperationContractAttribute(Action:="http://businesssms.co.in/SubmitSMSI", ReplyAction:="*")> _
        Function SubmitSMSI(ByVal request As SubmitSMSIRequest) As SubmitSMSIResponse
    End Interface

End Namespace
