' Completed from the generated proxy of the vendor's licence web service (GetLicenseFile): the proxy class and the
' event-args types of its delegates. The service can't be reached from here (see the class below).
Namespace GalreRenLicense

    ''' <summary>
    ''' Each delegate follows the .NET sender-plus-arguments event shape and serves one operation's
    ''' completion; its arguments type belongs to that operation alone, so handlers cannot be shared
    ''' across operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub ActivateProductCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateProductCompletedEventArgs)

    ''' <summary>
    ''' Raised for a completed CallGetLicenseFile call. Like every arguments type here, its
    ''' arguments carry the answer in Result as an XmlNode, the same type the synchronous
    ''' CallGetLicenseFile returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub CallGetLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As CallGetLicenseFileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GenerateTRCRNCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateTRCRNCompletedEventArgs)

    ''' <summary>
    ''' Pairs with GetRegisteredUserProfile, whose only input is the mobile number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GetRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegisteredUserProfileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GetTPCRNInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetTPCRNInfoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub RegisterFreeUserCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterFreeUserCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub UpdateGSTINCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateGSTINCompletedEventArgs)

    ''' <summary>
    ''' Pairs with UpdateProfile, the operation keyed by TPCRN and password rather than by mobile
    ''' number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub UpdateProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateProfileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub UpdateRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileCompletedEventArgs)

    ''' <summary>
    ''' This handler is for the request operation, distinct from UpdateRegisteredUserProfile above;
    ''' using one in place of the other fails to compile because the argument types differ.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub UpdateRegisteredUserProfileRequestCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileRequestCompletedEventArgs)

    ''' <summary>
    ''' The web service's proxy, with the operations the programs call. Its address is the appSettings
    ''' key "GalreRenLicense.GetLicenseFile"; without one it points at this machine (127.0.0.1), where no such service runs,
    ''' so a call fails as an unreachable service does.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="GetLicenseFileSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class GetLicenseFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The address is fixed when the object is built. Each new instance rereads the setting,
        ''' and Url stays assignable afterwards because it is a settable property of
        ''' SoapHttpClientProtocol.
        ''' </summary>
        Public Sub New()
            ' The If operator falls back only when the key is absent (AppSettings gives Nothing).
            ' Any value that is present, even a blank one, is taken as the Url.
            Me.Url = If(Global.System.Configuration.ConfigurationManager.AppSettings("GalreRenLicense.GetLicenseFile"), "http://127.0.0.1/GetLicenseFile.asmx")
        End Sub

        ''' <summary>
        ''' The first argument becomes the SOAPAction header. Wrapped style puts the parameters
        ''' inside a CallGetLicenseFile element, as children named TPCRN and Location, so renaming a
        ''' parameter changes what goes over the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CallGetLicenseFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CallGetLicenseFile(ByVal TPCRN As String, ByVal Location As String) As System.Xml.XmlNode
            ' Invoke returns the return value followed by any out values, so index 0 is the
            ' response node. A SOAP fault or transport error comes out of Invoke as an exception,
            ' and a response of another type fails the CType cast.
            Return CType(Me.Invoke("CallGetLicenseFile", New Object() {TPCRN, Location})(0), System.Xml.XmlNode)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetRegisteredUserProfile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetRegisteredUserProfile(ByVal MobileNo As String) As System.Xml.XmlNode
            ' The array order must match the parameter order of the method, here just MobileNo.
            Return CType(Me.Invoke("GetRegisteredUserProfile", New Object() {MobileNo})(0), System.Xml.XmlNode)
        End Function

        ''' <summary>
        ''' Its SOAP action and wrapper element differ from UpdateRegisteredUserProfile's, so the
        ''' two are separate calls on the service even though both take the mobile number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateRegisteredUserProfileRequest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateRegisteredUserProfileRequest(ByVal MobileNo As String) As System.Xml.XmlNode
            Return CType(Me.Invoke("UpdateRegisteredUserProfileRequest", New Object() {MobileNo})(0), System.Xml.XmlNode)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateRegisteredUserProfile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateRegisteredUserProfile(ByVal MobileNo As String, ByVal OTP As String, ByVal objUser As FreeLicenseRegisteredUser) As System.Xml.XmlNode
            ' objUser is serialized by XmlSerializer into a child element holding the fields of
            ' FreeLicenseRegisteredUser. That element follows MobileNo and OTP in the same order
            ' as this array.
            Return CType(Me.Invoke("UpdateRegisteredUserProfile", New Object() {MobileNo, OTP, objUser})(0), System.Xml.XmlNode)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetTPCRNInfo", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetTPCRNInfo(ByVal TPCRN As String, ByVal Password As String) As System.Xml.XmlNode
            ' Both strings go as child elements of the GetTPCRNInfo wrapper, in this order.
            Return CType(Me.Invoke("GetTPCRNInfo", New Object() {TPCRN, Password})(0), System.Xml.XmlNode)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateProfile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateProfile(ByVal TPCRN As String, ByVal Password As String, ByVal objProfileInfo As ProfileInfo) As System.Xml.XmlNode
            ' objProfileInfo is written out with all of its ProfileInfo fields after TPCRN and
            ' Password.
            Return CType(Me.Invoke("UpdateProfile", New Object() {TPCRN, Password, objProfileInfo})(0), System.Xml.XmlNode)
        End Function
    End Class

    ''' <summary>
    ''' A free-licence user's profile, as UpdateRegisteredUserProfile sends it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class FreeLicenseRegisteredUser
        ''' <summary>
        ''' XmlSerializer writes public fields as elements named after the fields, in declaration
        ''' order. Reordering or renaming them changes the request, and string fields left as
        ''' Nothing are omitted from it.
        ''' </summary>
        Public MobileNo, EmailID, CompanyName, PrefixCP, ContactPerson, STDCode, PhoneNo, GSTIN As String
        ''' <summary>
        ''' These elements follow GSTIN, keeping the order of this line.
        ''' </summary>
        Public Address1, Address2, Address3, City, State, Pin, Profession, Website, Remark, OrgType As String
    End Class

    ''' <summary>
    ''' A licensed user's profile, as UpdateProfile sends it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class ProfileInfo
        ''' <summary>
        ''' The same serialization rules apply: elements follow this declaration order, and string
        ''' fields left as Nothing are left out.
        ''' </summary>
        Public CompanyName, PrefixCP1, ContactPerson1, MobileNo1, PrefixCP2, ContactPerson2, MobileNo2, STDNo, PhoneNo, GSTIN As String
        Public Address1, Address2, Address3, City, Pin, Profession, Email As String
        ''' <summary>
        ''' A value type is always written. When it is never set, the service receives 0, not an
        ''' absent element.
        ''' </summary>
        Public NoOfTaxPayer As Integer
        ''' <summary>
        ''' Booleans are always written, as false when unset, so the service cannot tell a field
        ''' that was never set from an explicit False.
        ''' </summary>
        Public InterestedGSTDesktop, InterestedGSTWeb, InterestedCloudDB, InstalledGSTDesktopAppl As Boolean
    End Class

    ''' <summary>
    ''' Arguments of the delegates above: the result of one completed call.
    ''' </summary>
    Public Class XmlNodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Protected, so only the operation-specific subclasses create instances. Error is Nothing,
        ''' Cancelled is False and UserState is Nothing for every instance.
        ''' </summary>
        Protected Sub New()
            MyBase.New(Nothing, False, Nothing)
        End Sub
        ''' <summary>
        ''' A plain auto-property that skips RaiseExceptionIfNecessary, so reading it never throws.
        ''' It stays Nothing until something assigns it.
        ''' </summary>
        Public Property Result As System.Xml.XmlNode
    End Class

    ''' <summary>
    ''' Each empty subclass exists only to give its delegate a distinct type. Its implicit public
    ''' constructor calls the protected base one.
    ''' </summary>
    Public Class ActivateProductCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class CallGetLicenseFileCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class GenerateTRCRNCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class GetRegisteredUserProfileCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class GetTPCRNInfoCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class RegisterFreeUserCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class UpdateGSTINCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class UpdateProfileCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    Public Class UpdateRegisteredUserProfileCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
    ''' <summary>
    ''' Identical in shape to the class above, but a separate type, which is why the two handlers of
    ''' the previous section cannot be swapped.
    ''' </summary>
    Public Class UpdateRegisteredUserProfileRequestCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
End Namespace
