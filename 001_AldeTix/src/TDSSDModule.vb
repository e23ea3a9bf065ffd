' Signs a return's zip file with a digital-signature certificate found for the authorised PAN, and
' declares the data classes used around that signing. GenerateSignatureFile asks TDSSDSec195 for
' certificates matching the PAN and takes the first entry's thumbprint. It finds that thumbprint
' in the current user's personal store and passes the first match to TDSSDSec195.SignZipFile. The
' remaining types are a UTF-8 string writer, a certificate list entry, basic return details and
' XML-mapped signature records.
Imports System
Imports System.IO
Imports System.Linq
Imports System.Windows
Imports System.Windows.Forms
Imports RestSharp
Imports System.Collections.Generic
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text
Imports System.Security.Cryptography.X509Certificates

Public Module TDSSDModule


    Public Sub GenerateSignatureFile(ByVal strZipFile As String, ByVal UserID As String, ByVal AuthPAN As String)
        ' Any runtime error jumps to the handler, which reports it and resumes at the cleanup
        ' label so the store still gets closed.
        On Error GoTo L1

        ' A missing PAN or user id returns silently, with no message and no signature.
        If String.IsNullOrEmpty(AuthPAN) Or String.IsNullOrEmpty(UserID) Then
            Exit Sub
        End If

        ' Lets pending UI messages be processed before the possibly slow certificate lookup.
        Application.DoEvents()
        Dim CertList As New List(Of CertificateItem)
        Dim st As X509Store = Nothing
        CertList = TDSSDSec195.GetCertificateList(AuthPAN)
        If CertList.Count > 0 Then
            st = New X509Store(StoreName.My, StoreLocation.CurrentUser)
            st.Open(OpenFlags.ReadOnly)
            ' Passing True to Find returns only certificates that validate, so an expired or
            ' untrusted one gives an empty collection; in that case nothing is signed and no
            ' message appears.
            Dim certs As X509Certificate2Collection =
                st.Certificates.Find(X509FindType.FindByThumbprint, CertList(0).CertificateThumbprint, True)

            If certs.Count > 0 Then
                TDSSDSec195.SignZipFile(UserID, AuthPAN, strZipFile, certs(0), "")
            End If
        Else
            ' The user is warned only when the PAN lookup itself finds no certificates.
            MsgBox("Signature File not generated as Digital Signature not found for the Authorize PAN for this return. Make sure token is inserted and Token drivers are properly installed.", MsgBoxStyle.Exclamation, "GalreRen e-TDS - Signature File for Uploading Return")
        End If

L0:
        ' Reached on normal completion and via Resume from the handler; st stays Nothing when no
        ' certificate was listed, hence the guard.
        If st IsNot Nothing Then st.Close()
        Exit Sub
L1:
        MsgBox("frmForm24Q - GenerateSignatureFile :" & vbCrLf & Err.Description)
        Resume L0

    End Sub

    ''' <summary>
    ''' Reports UTF-8 instead of StringWriter's default UTF-16, so an XML declaration written
    ''' through it names utf-8.
    ''' </summary>
    Public Class Utf8StringWriter
        Inherits StringWriter

        Public Overrides ReadOnly Property Encoding As Encoding
            Get
                Return Encoding.UTF8
            End Get
        End Property
    End Class
    Public Class CertificateItem
        Public Property SignatoryName As String
        Public Property CertificateThumbprint As String
    End Class
    Public Class BasicDetails
        Public Property AsstYear As String
        Public Property FormName As String
        Public Property FormPAN As String
        Public Property SignatoryName As String
        Public Property VerificationPAN As String
        Public Property RootElement As String
    End Class
    ''' <summary>
    ''' The child elements have an empty namespace, so they serialize unqualified under the
    ''' namespaced root.
    ''' </summary>
    <XmlRoot(ElementName:="SignatureDtls", [Namespace]:="http://incometaxindiaefiling.gov.in/DigitalSignature/Signature")>
    Public Class SignatureDetails
        <XmlElement(ElementName:="UniqueId", [Namespace]:="")>
        Public Property uniqueId As String
        <XmlElement(ElementName:="AsstYear", [Namespace]:="")>
        Public Property asstYear As String
        <XmlElement(ElementName:="FormName", [Namespace]:="")>
        Public Property formName As String
        <XmlElement(ElementName:="Pan", [Namespace]:="")>
        Public Property pan As String
        <XmlElement(ElementName:="Signature", [Namespace]:="")>
        Public Property signature As String
        <XmlElement(ElementName:="CreatedOn", [Namespace]:="")>
        Public Property createdOn As String
    End Class

    ''' <summary>
    ''' It has the same root name and namespace as SignatureDetails but carries a user id and type
    ''' instead of assessment year and form name.
    ''' </summary>
    <XmlRoot(ElementName:="SignatureDtls", [Namespace]:="http://incometaxindiaefiling.gov.in/DigitalSignature/Signature")>
    Public Class SignatureDetailsOther
        <XmlElement(ElementName:="UniqueId", [Namespace]:="")>
        Public Property uniqueId As String
        <XmlElement(ElementName:="UserId", [Namespace]:="")>
        Public Property userID As String
        <XmlElement(ElementName:="Pan", [Namespace]:="")>
        Public Property pan As String
        <XmlElement(ElementName:="Type", [Namespace]:="")>
        Public Property type As String
        <XmlElement(ElementName:="Signature", [Namespace]:="")>
        Public Property signature As String
        <XmlElement(ElementName:="CreatedOn", [Namespace]:="")>
        Public Property createdOn As String
    End Class
    ''' <summary>
    ''' The root namespace here lacks the trailing Signature segment used by the two classes above.
    ''' </summary>
    <XmlRoot(ElementName:="SignatureDtls", [Namespace]:="http://incometaxindiaefiling.gov.in/DigitalSignature")>
    Public Class SignatureFileDetails
        <XmlElement(ElementName:="SignatureDtls", [Namespace]:="")>
        Public Property signatureDtls As String
        <XmlElement(ElementName:="EncryptedKey", [Namespace]:="")>
        Public Property encryptedKey As String
        <XmlElement(ElementName:="CertChain", [Namespace]:="")>
        Public Property certChain As String
    End Class

End Module
