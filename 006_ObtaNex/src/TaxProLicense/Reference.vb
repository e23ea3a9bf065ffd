' Proxy of the vendor's licence web service (GetLicenseFile) as the programs call it under the name
' TaxProLicense: written in the shape of a generated web-service proxy, with the operations called
' (006's renewal check; 001's profile form frmUpdateProfile, which can take this file by link). The
' service can't be reached from here: its address is the appSettings key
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

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTPCRNInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTPCRNInfo(ByVal TPCRN As String, ByVal Password As String) As System.Xml.XmlNode
            Return CType(Me.Invoke("GetTPCRNInfo", New Object() {TPCRN, Password})(0), System.Xml.XmlNode)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProfile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateProfile(ByVal TPCRN As String, ByVal Password As String, ByVal objProfileInfo As ProfileInfo) As System.Xml.XmlNode
            Return CType(Me.Invoke("UpdateProfile", New Object() {TPCRN, Password, objProfileInfo})(0), System.Xml.XmlNode)
        End Function
    End Class

    ''' <summary>
    ''' A licensed user's profile, as UpdateProfile sends it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class ProfileInfo
        Public CompanyName, PrefixCP1, ContactPerson1, MobileNo1, PrefixCP2, ContactPerson2, MobileNo2, STDNo, PhoneNo, GSTIN As String
        Public Address1, Address2, Address3, City, Pin, Profession, Email As String
        Public NoOfTaxPayer As Integer
        Public InterestedGSTDesktop, InterestedGSTWeb, InterestedCloudDB, InstalledGSTDesktopAppl As Boolean
    End Class

End Namespace
