Namespace GalreRenLicense

    ''' <summary>
    ''' Each delegate follows the .NET sender-plus-arguments event shape and serves one operation's
    ''' completion; its arguments type belongs to that operation alone, so handlers cannot be shared
    ''' across operations.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub ActivateProductCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateProductCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub CallGetLicenseFileCompletedEventHandler(ByVal sender As Object, ByVal e As CallGetLicenseFileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GenerateTRCRNCompletedEventHandler(ByVal sender As Object, ByVal e As GenerateTRCRNCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GetRegisteredUserProfileCompletedEventHandler(ByVal sender As Object, ByVal e As GetRegisteredUserProfileCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub GetTPCRNInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetTPCRNInfoCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub RegisterFreeUserCompletedEventHandler(ByVal sender As Object, ByVal e As RegisterFreeUserCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0")>
    Public Delegate Sub UpdateGSTINCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateGSTINCompletedEventArgs)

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

End Namespace
