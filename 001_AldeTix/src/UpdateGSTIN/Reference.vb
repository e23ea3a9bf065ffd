' Completed from the generated proxy of the vendor's GSTIN update web service (GetLicenseFile): the proxy class and the
' event-args types of its delegates. The service can't be reached from here (see the class below).
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UpdateGSTIN
    
    ''' <summary>
    ''' Each delegate has the usual event-handler shape of sender plus arguments, and each takes the
    ''' completed-args type whose name matches its own, so a handler's signature fixes which
    ''' operation's result it receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateGSTINCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateGSTINCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateProfileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub ActivateProductCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateProductCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub CallGetLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As CallGetLicenseFileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub RegisterFreeUserCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterFreeUserCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub UpdateRegisteredUserProfileRequestCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateRegisteredUserProfileRequestCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegisteredUserProfileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GetTPCRNInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetTPCRNInfoCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>  _
    Public Delegate Sub GenerateTRCRNCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateTRCRNCompletedEventArgs)

    ''' <summary>
    ''' The web service's proxy, with the operations the programs call. Its address is the appSettings
    ''' key "UpdateGSTIN.GetLicenseFile"; without one it points at this machine (127.0.0.1), where no such service runs,
    ''' so a call fails as an unreachable service does.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="GetLicenseFileSoap", [Namespace]:="http://tempuri.org/")> _
    Partial Public Class GetLicenseFile
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            ' The two-argument If returns its first operand unless that is Nothing, so the local
            ' fallback applies only when the key is missing from appSettings. Url is set once,
            ' when the proxy is constructed, so assigning Url on an existing instance afterwards
            ' replaces it for that instance only.
            Me.Url = If(Global.System.Configuration.ConfigurationManager.AppSettings("UpdateGSTIN.GetLicenseFile"), "http://127.0.0.1/GetLicenseFile.asmx")
        End Sub

        ''' <summary>
        ''' The attribute sets the SOAP action and a document/literal, wrapped message: the request
        ''' body is one UpdateGSTIN element holding TPCRN and GSTIN child elements, and the reply is
        ''' wrapped the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateGSTIN", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateGSTIN(ByVal TPCRN As String, ByVal GSTIN As String) As System.Xml.XmlNode
            ' Invoke serialises the array in order against the method's parameters, so the array
            ' must match the signature. For example, UpdateGSTIN("A", "B") sends {"A", "B"}.
            ' Invoke returns the reply's values with the return value at index 0, and that value
            ' is cast to XmlNode. A transport failure or SOAP fault is raised as an exception
            ' instead of being returned.
            Return CType(Me.Invoke("UpdateGSTIN", New Object() {TPCRN, GSTIN})(0), System.Xml.XmlNode)
        End Function
    End Class

    ''' <summary>
    ''' Arguments of the delegates above: the result of one completed call.
    ''' </summary>
    Public Class XmlNodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        ''' <summary>
        ''' Only subclasses can call this constructor, and it passes no error, no cancellation and
        ''' no user state. Every instance therefore reports Error as Nothing and Cancelled as False,
        ''' whatever happened to the call.
        ''' </summary>
        Protected Sub New()
            MyBase.New(Nothing, False, Nothing)
        End Sub
        ''' <summary>
        ''' The base constructor takes no result, so the result is a public settable property
        ''' instead. It stays Nothing until the code that creates the arguments assigns it.
        ''' </summary>
        Public Property Result As System.Xml.XmlNode
    End Class

    ''' <summary>
    ''' These ten classes add no members. They exist so that each delegate above has a distinct
    ''' argument type, while all of them share the single Result property of the base class.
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
    Public Class UpdateRegisteredUserProfileRequestCompletedEventArgs : Inherits XmlNodeCompletedEventArgs : End Class
End Namespace
