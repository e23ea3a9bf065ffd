' Proxy of the vendor's licence web service (GetLicenseFile) as 006 calls it under the name
' TaxProLicense: written in the shape of a generated web-service proxy, with the one operation its
' renewal check calls. The service can't be reached from here: its address is the appSettings key
' "TaxProLicense.GetLicenseFile", and without one it points at this machine (127.0.0.1), where no
' such service runs, so a call fails as an unreachable service does.
Namespace TaxProLicense

    <System.Web.Services.WebServiceBindingAttribute(Name:="GetLicenseFileSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class GetLicenseFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            Me.Url = If(Global.System.Configuration.ConfigurationManager.AppSettings("TaxProLicense.GetLicenseFile"), "http://127.0.0.1/GetLicenseFile.asmx")
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CallGetLicenseFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CallGetLicenseFile(ByVal TPCRN As String, ByVal Location As String) As System.Xml.XmlNode
            Return CType(Me.Invoke("CallGetLicenseFile", New Object() {TPCRN, Location})(0), System.Xml.XmlNode)
        End Function
    End Class

End Namespace
