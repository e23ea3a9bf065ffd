' Signs a file, or a generated identity record, with a user's signing certificate and writes the
' result as a signature file. Each public signing routine first checks its inputs and calls
' IsPANVerifiedWithDSC, which compares the SHA-256 hex hash of a PAN with the SERIALNUMBER entry
' in the certificate subject. It then signs with SignDataWithDSC and wraps the signature in XML
' through GetSignatureDetailXML. That XML is encrypted by EncryptUsingKeyGenerator under a fresh
' AES key, the key is encrypted by EncryptUsingITDPubKey with an RSA certificate embedded in the
' assembly, and GetSignatureFileXml serializes the ciphertext, the encrypted key and the
' certificate. Helpers report failures in message boxes and return empty strings instead of
' throwing. GetCertificateList applies the same PAN hash rule to filter the current user's signing
' certificates.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Web.Security.AntiXss.AntiXssEncoder
Imports System.Xml
Imports System.Xml.Serialization
Imports AldeTix.TDSSDModule

Module TDSSDSec195
    ''' <summary>
    ''' Returns True only on an early pattern match or an equal hash, and False on every other path,
    ''' including any exception, which is shown in a message box rather than passed to the caller.
    ''' </summary>
    Public Function IsPANVerifiedWithDSC(SigningCertificate As X509Certificate2, PAN As String) As Boolean
        Dim _IsPANVerified As Boolean = False
        Try
            If String.IsNullOrEmpty(PAN) Then Return False
            ' The pattern is not anchored, so it matches anywhere in the string. Any PAN
            ' containing one of the two four-letter prefixes, in any letter case, followed by six
            ' digits is accepted before the certificate is even read.
            If Text.RegularExpressions.Regex.Match(PAN, "[Ee][Xx][Tt][Aa][0-9]{6}|[Nn][Ss][Dd][Ll][0-9]{6}").Success Then Return True
            ' A certificate of Nothing throws here, and the exception reaches the Catch below, so
            ' the result is False after an error message.
            Dim SubjectString = SigningCertificate.Subject.ToString()
            Dim CertificatePANHash As String = ""
            Dim GeneratePANHash As String = ""
            If Not String.IsNullOrEmpty(SubjectString) Then
                ' A subject such as CN=Name, SERIALNUMBER=ab12, C=IN splits into three items. Trim
                ' removes the space left after each comma. A comma inside a quoted value would
                ' also split that value.
                Dim SubjectItems As String() = SubjectString.Split(",")
                For Each item In SubjectItems
                    ' Only the first SERIALNUMBER entry is used, and the prefix must appear in
                    ' exactly this upper case.
                    If item.Trim().StartsWith("SERIALNUMBER=") Then
                        ' This takes the text between the first and second equals signs and strips
                        ' quotes. For example, SERIALNUMBER="ab12" gives ab12.
                        CertificatePANHash = item.Split("=")(1).Trim().Replace(ControlChars.Quote, "")
                        Exit For
                    End If
                Next
                ' With no serial number entry, the message is shown and the function falls through
                ' to return False.
                If String.IsNullOrEmpty(CertificatePANHash) Then
                    MessageBox.Show("PAN HASH NOT PRESENT IN DSC")
                Else
                    Using sha256 = System.Security.Cryptography.SHA256.Create()
                        ' The PAN is upper-cased and trimmed before hashing, as in
                        ' GetCertificateList.
                        Dim data = sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(PAN.ToUpper().Trim()))
                        Dim sBuilder As New System.Text.StringBuilder()
                        ' Loop through each byte of the hashed data 
                        ' and format each one as a hexadecimal string.
                        For i As Integer = 0 To data.Length - 1
                            ' The x2 format writes each byte as two lower-case hex digits, for
                            ' example 10 becomes 0a. The 32-byte SHA-256 result therefore gives 64
                            ' characters.
                            sBuilder.Append(data(i).ToString("x2"))
                        Next
                        GeneratePANHash = sBuilder.ToString()
                    End Using

                    ' Case is ignored, so a certificate that stores the hash in upper-case hex
                    ' still matches the lower-case string built above.
                    If CertificatePANHash.Equals(GeneratePANHash, StringComparison.CurrentCultureIgnoreCase) Then
                        Return True
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error in PAN Verification with DSC :" & ex.Message)
        End Try
        Return _IsPANVerified
    End Function

    ''' <summary>
    ''' Always returns a BasicDetails object. If loading or reading fails, the message is shown and
    ''' the fields assigned before the failure keep their values, while the rest stay at their
    ''' defaults.
    ''' </summary>
    Public Function GetFormDetails(XMLFilePath As String) As BasicDetails
        Dim _BasicDetails As New BasicDetails
        Try
            Dim XMLDoc As New XmlDocument
            XMLDoc.Load(XMLFilePath)
            ' LocalName drops any namespace prefix, so a root written as ns:ITR still gives ITR,
            ' which SignITRXmlFile checks.
            _BasicDetails.RootElement = XMLDoc.DocumentElement.LocalName
            _BasicDetails.AsstYear = GetElementValueFromXML(XMLDoc.DocumentElement, "AssessmentYear")
            _BasicDetails.FormName = GetElementValueFromXML(XMLDoc.DocumentElement, "FormName")
            _BasicDetails.FormPAN = GetElementValueFromXML(XMLDoc.DocumentElement, "PAN")
            _BasicDetails.VerificationPAN = GetElementValueFromXML(XMLDoc.DocumentElement, "AssesseeVerPAN")
        Catch ex As Exception
            MessageBox.Show("Error in GetFormDetails :" & ex.Message)
        End Try
        Return _BasicDetails
    End Function
    ''' <summary>
    ''' Returns the InnerText of the first element with this local name below the given element, or
    ''' an empty string when none exists. InnerText joins the text of all descendants of the match.
    ''' </summary>
    Private Function GetElementValueFromXML(xmlElement As XmlElement, ElementLocalName As String) As String
        Dim _Node = GetNodeWithLocalName(xmlElement.ChildNodes, ElementLocalName)
        If Not IsNothing(_Node) Then
            Return _Node.InnerText
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Depth-first search in document order over the given nodes and their descendants. It returns
    ''' the first node whose local name matches, so an element nested earlier in the document wins
    ''' over a later one with the same name. The starting element itself is never tested, because
    ''' only its children are passed in.
    ''' </summary>
    Private Function GetNodeWithLocalName(nodeList As XmlNodeList, ElementLocalName As String) As XmlNode
        Dim _Node As XmlNode = Nothing
        For Each seqNode As XmlNode In nodeList
            If seqNode.LocalName = ElementLocalName Then
                Return seqNode
            Else
                ' The recursion goes as deep as the XML nesting.
                _Node = GetNodeWithLocalName(seqNode.ChildNodes, ElementLocalName)
                If Not IsNothing(_Node) Then Return _Node
            End If
        Next
        ' This is reached only when nothing matched in this list or below it, so the value is
        ' Nothing.
        Return _Node
    End Function
    ''' <summary>
    ''' Hashes the bytes with SHA-256 and signs that hash with the certificate's RSA private key. It
    ''' returns the signature as Base64, or an empty string after showing a message on any failure.
    ''' </summary>
    Public Function SignDataWithDSC(SigningCertificate As X509Certificate2, data As Byte()) As String
        Dim _SignedString As String = ""
        Try
            ' The assignment requires the private key to be an RSACryptoServiceProvider. Any other
            ' key type, or a key that cannot be loaded, throws and ends in the Catch with an empty
            ' result.
            Dim RSA As System.Security.Cryptography.RSACryptoServiceProvider = SigningCertificate.PrivateKey
            Dim HashData As Byte() = System.Security.Cryptography.SHA256.Create().ComputeHash(data)
            ' The OID passed here must name the same algorithm as the hash just computed, since
            ' SignHash records it inside the signed block.
            Dim HashSig As Byte() = RSA.SignHash(HashData, CryptoConfig.MapNameToOID("SHA256"))
            _SignedString = Convert.ToBase64String(HashSig)
        Catch ex As Exception
            MessageBox.Show("Error in SignDataWithDSC :" & ex.Message)
        End Try
        Return _SignedString
    End Function
    ''' <summary>
    ''' Expects Base64 input and encrypts the decoded bytes, not the text, with the RSA public key
    ''' of the certificate stored as an assembly resource. Passing False selects PKCS#1 v1.5
    ''' padding. The result is Base64, or an empty string after a message on failure.
    ''' </summary>
    Public Function EncryptUsingITDPubKey(DataToEncrypt As String) As String
        Dim _EncryptedString As String = ""
        Try
            ' Manifest resource names are matched exactly. If no resource has this name, the
            ' stream is Nothing, the BinaryReader constructor throws, and the result is an empty
            ' string.
            Dim fileName As String = "GalreRenETDS2022.IncomeTaxPublicKey.cer"
            ' For release version add project name before resource name
            ' Example: "GalreRenETDS2022.IncomeTaxPublickey.cer"
            Dim stream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(fileName)
            Dim buffer() As Byte
            ' Read the resource data into the buffer.
            Using b As New BinaryReader(stream)
                buffer = b.ReadBytes(CInt(stream.Length))
            End Using
            Dim myCertificate As X509Certificate2 = New X509Certificate2(buffer)
            ' TryCast gives Nothing for a key of another type, and the Encrypt call then throws
            ' into the Catch.
            Dim encSession As RSACryptoServiceProvider = TryCast(myCertificate.PublicKey.Key, RSACryptoServiceProvider)
            ' The input here is the Base64 key from EncryptUsingKeyGenerator, so the 16 raw key
            ' bytes are what gets encrypted, well within the RSA padding limit.
            Dim baseBytes() As Byte = Convert.FromBase64String(DataToEncrypt)
            Dim encBytes() As Byte = encSession.Encrypt(baseBytes, False)

            _EncryptedString = Convert.ToBase64String(encBytes)
        Catch ex As Exception
            MessageBox.Show("Error in EncryptUsingITDPubKey :" & ex.Message)
        End Try
        Return _EncryptedString
    End Function
    ''' <summary>
    ''' Creates a new random AES key on each call and encrypts the UTF-8 text with it. The
    ''' ciphertext is returned and the key is passed back through GeneratedKey, both as Base64. For
    ''' example, 20 input bytes pad to 32 bytes, or 44 Base64 characters, and the 16-byte key
    ''' becomes 24 characters.
    ''' </summary>
    Public Function EncryptUsingKeyGenerator(DataToEncrypt As String, ByRef GeneratedKey As String) As String
        Dim _EncryptedString As String = ""
        ' The key is cleared before the Try, so a reused caller variable never keeps a key from an
        ' earlier call. If encryption fails after GenerateKey, though, the key is set while the
        ' returned text is empty.
        GeneratedKey = ""
        Try
            'Key Generator
            Using aes = New System.Security.Cryptography.AesManaged()
                ' KeySize must be set before GenerateKey, because it fixes the generated key at 16
                ' bytes.
                aes.KeySize = 128
                ' ECB uses no IV, so the key alone is enough to decrypt, and no IV needs to be
                ' sent with the ciphertext.
                aes.Mode = System.Security.Cryptography.CipherMode.ECB
                aes.Padding = System.Security.Cryptography.PaddingMode.PKCS7
                aes.GenerateKey()
                GeneratedKey = Convert.ToBase64String(aes.Key)
                Dim ByteData = System.Text.Encoding.UTF8.GetBytes(DataToEncrypt)
                Dim enc = aes.CreateEncryptor()
                _EncryptedString = Convert.ToBase64String(enc.TransformFinalBlock(ByteData, 0, ByteData.Length))
            End Using
        Catch ex As Exception
            MessageBox.Show("Error in EncryptUsingKeyGenerator :" & ex.Message)
        End Try
        Return _EncryptedString
    End Function
    ''' <summary>
    ''' Copies the assessment year, form name and form PAN into a SignatureDetails record. It adds
    ''' the signature, the local time in 24-hour form and a new random GUID, so two calls with the
    ''' same input give different XML. Returns the XML text, or an empty string after a message.
    ''' </summary>
    Public Function GetSignatureDetailXML(BasicDetail As BasicDetails, SignedData As String) As String
        Dim _SignDetail As String = ""
        Try
            Dim SignDetail As SignatureDetails = New SignatureDetails
            SignDetail.asstYear = BasicDetail.AsstYear
            SignDetail.createdOn = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            SignDetail.formName = BasicDetail.FormName
            SignDetail.pan = BasicDetail.FormPAN
            SignDetail.signature = SignedData
            SignDetail.uniqueId = Guid.NewGuid().ToString()
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(SignatureDetails))
#Disable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
            Using stringWriter As StringWriter = New Utf8StringWriter()
#Enable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
                Dim settings As New XmlWriterSettings With {
                    .Indent = True,
                    .Encoding = Text.Encoding.UTF8
                }
                Dim ns As New XmlSerializerNamespaces()
                ' Elements the serializer places in this namespace are written with the ns2 prefix
                ' instead of an unnamed default namespace.
                ns.Add("ns2", "http://incometaxindiaefiling.gov.in/DigitalSignature/Signature")
#Disable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                Using xmlWriter As XmlWriter = System.Xml.XmlWriter.Create(stringWriter, settings)
#Enable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                    ' Writing the declaration by hand lets it carry standalone="yes". Because the
                    ' writer has already left its start state, the serializer does not add a
                    ' second declaration.
                    xmlWriter.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""UTF-8"" standalone=""yes""")
                    serializer.Serialize(xmlWriter, SignDetail, ns)
                    _SignDetail = stringWriter.ToString()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error in GetSignatureDetailXML :" & ex.Message)
        End Try
        Return _SignDetail
    End Function
    ''' <summary>
    ''' Serializes a SignatureDetailsOther record that the caller has already filled, signature
    ''' included. The output steps are the same as in the overload above.
    ''' </summary>
    Public Function GetSignatureDetailXML(SignDetailOther As SignatureDetailsOther) As String
        Dim _SignDetail As String = ""
        Try
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(SignatureDetailsOther))
#Disable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
            Using stringWriter As StringWriter = New Utf8StringWriter()
#Enable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
                Dim settings As New XmlWriterSettings With {
                    .Indent = True,
                    .Encoding = Text.Encoding.UTF8
                }
                Dim ns As New XmlSerializerNamespaces()
                ns.Add("ns2", "http://incometaxindiaefiling.gov.in/DigitalSignature/Signature")
#Disable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                Using xmlWriter As XmlWriter = System.Xml.XmlWriter.Create(stringWriter, settings)
#Enable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                    xmlWriter.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""UTF-8"" standalone=""yes""")
                    serializer.Serialize(xmlWriter, SignDetailOther, ns)
                    _SignDetail = stringWriter.ToString()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error in GetSignatureDetailXML :" & ex.Message)
        End Try
        Return _SignDetail
    End Function
    ''' <summary>
    ''' Serializes the outer record that holds the encrypted details, the encrypted key and the
    ''' certificate. Its ns2 namespace is not the one used for the inner detail records.
    ''' </summary>
    Public Function GetSignatureFileXml(signFileDetail As SignatureFileDetails) As String
        Dim _SignFileDetail As String = ""
        Try
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(SignatureFileDetails))
#Disable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
            Using stringWriter As StringWriter = New Utf8StringWriter()
#Enable Warning BC42016 ' Conversion from 'StringWriter' to 'TextWriter' implicit.
                Dim settings As New XmlWriterSettings With {
                    .Indent = True
                }
                Dim ns As New XmlSerializerNamespaces()
                ns.Add("ns2", "http://incometaxindiaefiling.gov.in/DigitalSignature")
#Disable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                Using xmlWriter As XmlWriter = System.Xml.XmlWriter.Create(stringWriter, settings)
#Enable Warning BC42016 ' Conversion from 'Utf8StringWriter' to 'TextWriter' implicit.
                    xmlWriter.WriteProcessingInstruction("xml", "version=""1.0"" encoding=""UTF-8"" standalone=""yes""")
                    serializer.Serialize(xmlWriter, signFileDetail, ns)
                    _SignFileDetail = stringWriter.ToString()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("Error in GetSignatureFileXml :" & ex.Message)
        End Try
        Return _SignFileDetail
    End Function
    ''' <summary>
    ''' Only the signing certificate's own DER bytes are encoded as Base64; no issuer certificates
    ''' are added.
    ''' </summary>
    Public Function GetCertificateChain(SigningCertificate As X509Certificate2) As String
        Dim _Cert As String = Convert.ToBase64String(SigningCertificate.RawData)
        Return _Cert
    End Function
    ''' <summary>
    ''' The certificate is only read here, never reassigned. The XML must have an ITR root, and its
    ''' AssesseeVerPAN value, not the form PAN, must match the certificate.
    ''' </summary>
    Public Sub SignITRXmlFile(XMLFilePath As String, ByRef SignatoryCertificate As X509Certificate2)
        Try
            If String.IsNullOrEmpty(XMLFilePath) Then
                MessageBox.Show("ITR XML File Path not provided")
                Return
            End If
            If Not IO.File.Exists(XMLFilePath) Then
                MessageBox.Show("ITR XML File Not Exist on given path.")
                Return
            End If
            Dim _BasicDetail As TDSSDModule.BasicDetails = GetFormDetails(XMLFilePath)
            If IsNothing(_BasicDetail) Then
                MessageBox.Show("ITR Form Details Not Verified make sure you have selected xml file")
                Return
            End If
            ' A failed load also leaves RootElement unset, which compares unequal to ITR here, so
            ' this check stops that case too.
            If _BasicDetail.RootElement <> "ITR" Then
                MessageBox.Show("XML File selected is not of Income Tax Return")
                Return
            End If
            If IsNothing(SignatoryCertificate) Then
                MessageBox.Show("Signatory Certificate Not Selected or Not Found")
                Return
            End If
            Dim _PanVerified As Boolean = IsPANVerifiedWithDSC(SignatoryCertificate, _BasicDetail.VerificationPAN)
            If Not _PanVerified Then
                MessageBox.Show("PAN in ITR given in Verification and PAN in DSC Not Matched.")
                Return
            End If
            ' The signature covers the file's bytes exactly as on disk, so any later change to the
            ' XML, even whitespace, invalidates it. Each helper below shows its own message and
            ' returns an empty string on failure. An empty signature stops here; after the other
            ' helpers the remaining steps still run.
            Dim SignedString As String = SignDataWithDSC(SignatoryCertificate, IO.File.ReadAllBytes(XMLFilePath))
            If String.IsNullOrEmpty(SignedString) Then Return
            Dim FileDetail As String = GetSignatureDetailXML(_BasicDetail, SignedString)
            Dim SignFileDetail As New SignatureFileDetails()
            Dim MyKey As String = ""
            ' This call must come before EncryptUsingITDPubKey, because it fills MyKey through
            ' ByRef, and that key is what gets encrypted for the recipient.
            SignFileDetail.signatureDtls = EncryptUsingKeyGenerator(FileDetail, MyKey)
            SignFileDetail.certChain = GetCertificateChain(SignatoryCertificate)
            SignFileDetail.encryptedKey = EncryptUsingITDPubKey(MyKey)
            Dim FileContents As String = GetSignatureFileXml(SignFileDetail)
            ' The signature file sits beside the input and replaces only its extension, for
            ' example C:\f\return.xml becomes C:\f\return.signature. WriteAllText overwrites any
            ' existing file.
            Dim SignFilePath As String = IO.Path.ChangeExtension(XMLFilePath, ".signature")
            IO.File.WriteAllText(SignFilePath, FileContents)
            MessageBox.Show("Signature File generated at " & SignFilePath)
        Catch ex As Exception
            MessageBox.Show("Error at SignITRXmlFile :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Signs the zip file's bytes without looking inside them. The detail record is filled with
    ''' fixed placeholders for year and form name, and the e-filing user ID goes into the pan field.
    ''' An empty DSCPan fails the PAN check, but EFilingUserId is not checked here.
    ''' </summary>
    Public Sub SignZipFile(EFilingUserId As String, DSCPan As String, ZipFilePath As String, ByRef SignatoryCertificate As X509Certificate2, Optional SignatoryName As String = "")
        Try
            If String.IsNullOrEmpty(ZipFilePath) Then
                MessageBox.Show("Zip File Path not provided")
                Return
            End If
            If Not IO.File.Exists(ZipFilePath) Then
                MessageBox.Show("Zip File Not Exist on given path.")
                Return
            End If
            If IsNothing(SignatoryCertificate) Then
                MessageBox.Show("Signatory Certificate Not Selected or Not Found")
                Return
            End If
            Dim _BasicDetail As New BasicDetails
            _BasicDetail.AsstYear = "-"
            _BasicDetail.FormName = "zip"
            _BasicDetail.FormPAN = EFilingUserId
            _BasicDetail.RootElement = ""
            _BasicDetail.SignatoryName = SignatoryName
            _BasicDetail.VerificationPAN = DSCPan
            Dim _PanVerified As Boolean = IsPANVerifiedWithDSC(SignatoryCertificate, _BasicDetail.VerificationPAN)
            If Not _PanVerified Then
                MessageBox.Show("PAN of DSC Register in E-Filing given and PAN in DSC not matched.")
                Return
            End If
            Dim SignedString As String = SignDataWithDSC(SignatoryCertificate, IO.File.ReadAllBytes(ZipFilePath))
            If String.IsNullOrEmpty(SignedString) Then Return
            Dim FileDetail As String = GetSignatureDetailXML(_BasicDetail, SignedString)
            Dim SignFileDetail As New SignatureFileDetails()
            Dim MyKey As String = ""
            SignFileDetail.signatureDtls = EncryptUsingKeyGenerator(FileDetail, MyKey)
            SignFileDetail.certChain = GetCertificateChain(SignatoryCertificate)
            SignFileDetail.encryptedKey = EncryptUsingITDPubKey(MyKey)
            Dim FileContents As String = GetSignatureFileXml(SignFileDetail)
            Dim SignFilePath As String = IO.Path.ChangeExtension(ZipFilePath, ".signature")
            IO.File.WriteAllText(SignFilePath, FileContents)
            MessageBox.Show("Signature File generated at " & SignFilePath)
        Catch ex As Exception
            MessageBox.Show("Error at SignZipFile :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Signs a generated text rather than a file, so the output proves control of the certificate
    ''' for the given user ID and PAN. Both values must be non-empty, and the PAN must match the
    ''' certificate before anything is signed.
    ''' </summary>
    Public Sub GenerateUniqueSignatureFile(EFilingUserId As String, DSCPan As String, ByRef SignatoryCertificate As X509Certificate2, Optional SignatoryName As String = "")
        Try
            If String.IsNullOrEmpty(EFilingUserId) Then
                MessageBox.Show("E-Filing User ID not provided.")
                Return
            End If
            If String.IsNullOrEmpty(DSCPan) Then
                MessageBox.Show("PAN of DSC Register in E-Filing not provided.")
                Return
            End If
            If IsNothing(SignatoryCertificate) Then
                MessageBox.Show("Signatory Certificate Not Selected or Not Found")
                Return
            End If
            Dim _PanVerified As Boolean = IsPANVerifiedWithDSC(SignatoryCertificate, DSCPan)
            If Not _PanVerified Then
                MessageBox.Show("PAN of DSC Register in E-Filing given and PAN in DSC not matched.")
                Return
            End If
            Dim SignatoryDetails As New SignatureDetailsOther()
            With SignatoryDetails
                .createdOn = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
                .pan = DSCPan.ToUpper.Trim
                .signature = ""
                .type = "191001_RD_2"
                .userID = EFilingUserId
                .uniqueId = Guid.NewGuid().ToString()
            End With
            ' The signed text is the upper-cased GUID, the user ID, the stored pan field and
            ' the type, joined with no separators. An example is "1B4E28BA-…" & "USER1" &
            ' "ABCDE1234F" & type. The pan field above is upper-cased and trimmed, and this copy
            ' matches it. The stored uniqueId stays lower case.
            Dim Modifier As String = SignatoryDetails.uniqueId.ToUpper() & EFilingUserId & SignatoryDetails.pan & SignatoryDetails.type
            Dim SignedString As String = SignDataWithDSC(SignatoryCertificate, Text.Encoding.UTF8.GetBytes(Modifier))
            If String.IsNullOrEmpty(SignedString) Then Return
            ' The signature is stored only after signing, since the signed text does not include
            ' the signature field.
            SignatoryDetails.signature = SignedString
            Dim FileDetail As String = GetSignatureDetailXML(SignatoryDetails)
            Dim SignFileDetail As New SignatureFileDetails()
            Dim MyKey As String = ""
            SignFileDetail.signatureDtls = EncryptUsingKeyGenerator(FileDetail, MyKey)
            SignFileDetail.certChain = GetCertificateChain(SignatoryCertificate)
            SignFileDetail.encryptedKey = EncryptUsingITDPubKey(MyKey)
            Dim FileContents As String = GetSignatureFileXml(SignFileDetail)
            ' The default name is the user ID, a hyphen, the local date and time with hyphens
            ' between the parts, and the .signature extension. The user can change it in the
            ' dialog.
            Dim FileName As String = EFilingUserId & "-" & DateTime.Now.ToString("yyyy-MM-dd-HH-mm-sss") & ".signature"
            Dim fd As New SaveFileDialog
            fd.FileName = FileName
            ' Cancelling returns without writing, and no message is shown.
            If fd.ShowDialog() = DialogResult.Cancel Then Return
            IO.File.WriteAllText(fd.FileName, FileContents)
            MessageBox.Show("Signature File generated at " & fd.FileName)
        Catch ex As Exception
            MessageBox.Show("Error at GenerateUniqueSignatureFile :" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the current user's personal-store certificates that allow digital signatures, pass
    ''' chain validation and have a private key. With AuthPAN given, it keeps only those whose
    ''' SERIALNUMBER entry equals the PAN's SHA-256 hex hash. Exceptions from Open or Find are not
    ''' caught here.
    ''' </summary>
    Public Function GetCertificateList(Optional AuthPAN As String = "") As List(Of CertificateItem)
        Dim store As X509Store = New X509Store(StoreLocation.CurrentUser)
        store.Open(OpenFlags.OpenExistingOnly)
        ' Passing True keeps only certificates that validate at this moment; expired or untrusted
        ' ones are left out.
        Dim collection As X509Certificate2Collection = store.Certificates.Find(X509FindType.FindByKeyUsage, X509KeyUsageFlags.DigitalSignature, True)
        Dim _CertificateList As New List(Of CertificateItem)
        For i As Integer = 0 To collection.Count - 1
            If collection.Item(i).HasPrivateKey Then
                Try
                    ' Reading PrivateKey throws for keys it cannot load, and the empty Catch then
                    ' leaves that certificate out of the list without a message.
                    Dim _Algo = collection.Item(i).PrivateKey
                    Dim GeneratedHash As String = ""
                    If Not String.IsNullOrEmpty(AuthPAN) Then
                        Using sha256 = System.Security.Cryptography.SHA256.Create()
                            ' The PAN is trimmed and upper-cased before hashing here, as in
                            ' IsPANVerifiedWithDSC.
                            Dim data = sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(AuthPAN.ToUpper().Trim()))
                            Dim sBuilder As New System.Text.StringBuilder()
                            For i1 As Integer = 0 To data.Length - 1
                                sBuilder.Append(data(i1).ToString("x2"))
                            Next
                            GeneratedHash = sBuilder.ToString()
                        End Using
                        Dim SubjectString = collection.Item(i).Subject.ToString()
                        Dim SerialNumberStr As String = ""
                        Dim SubjectItems As String() = SubjectString.Split(",")
                        For Each item In SubjectItems
                            If item.Trim().StartsWith("SERIALNUMBER=") Then
                                SerialNumberStr = item.Split("=")(1).Trim().Replace(ControlChars.Quote, "")
                                Exit For
                            End If
                        Next
                        ' Unlike IsPANVerifiedWithDSC, there is no prefix pattern exemption here.
                        ' A certificate without a SERIALNUMBER entry compares an empty string with
                        ' the 64-character hash and is excluded.
                        If SerialNumberStr.Equals(GeneratedHash, StringComparison.CurrentCultureIgnoreCase) Then
                            ' The thumbprint is lower-cased, so any later lookup by this value
                            ' must use lower case or ignore case.
                            _CertificateList.Add(New CertificateItem With {.SignatoryName = collection.Item(i).GetNameInfo(Security.Cryptography.X509Certificates.X509NameType.SimpleName, False).ToString(), .CertificateThumbprint = collection.Item(i).Thumbprint.ToString.ToLower})
                        End If
                    Else
                        _CertificateList.Add(New CertificateItem With {.SignatoryName = collection.Item(i).GetNameInfo(Security.Cryptography.X509Certificates.X509NameType.SimpleName, False).ToString(), .CertificateThumbprint = collection.Item(i).Thumbprint.ToString.ToLower})
                    End If
                Catch
                End Try
            End If
        Next
        ' The store is closed only when no exception left Open or Find.
        store.Close()
        Return _CertificateList
    End Function
End Module
