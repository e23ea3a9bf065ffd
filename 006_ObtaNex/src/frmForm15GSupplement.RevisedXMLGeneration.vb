' Turns the Form 15G declarations entered in two grid sheets into an indented XML file at a
' user-chosen path, then packs that file into a zip of the same name beside it. Each filled row of
' the basic-details sheet becomes one Part1 entry. Its income rows are gathered by matching the
' income sheet's linking cell to the row's unique id. After the XML is written, the method calls
' CheckXMLFileForValidation, builds the zip, runs ValidateXML only when
' blnCheckXMLFileForValidation is True, and can call GenerateSignatureFile on the zip. The XML
' path is kept in the form-level field filePath between the XML step and the zip step.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Xml
Imports System.Text
Imports VB = Microsoft.VisualBasic

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

#Region "Generation of ANNEXURE-II ZIP"
    ''' <summary>
    ''' Builds the whole XML and zip in a single pass. No step returns a value; the results are the
    ''' two files on disk and the status messages shown to the user.
    ''' </summary>
    Private Sub GenerateRevisedXML()
        ' Any runtime error below jumps to L1, which closes whichever file streams were opened and
        ' reports the error text.
        On Error GoTo L1
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim strXMLFilePath As String
        Dim strVersion As String

        strVersion = Application.ProductVersion.ToString
        SaveFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 0

        ' The suggested name is the TAN, the year label with hyphens removed, "15G" and the
        ' quarter, so a label "AAAA-BBBB" contributes "AAAABBBB".
        SaveFileDialog1.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15G" & cboQuarter.Text
        If SaveFileDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub

        ' filePath is reused after the writer closes, both to read the XML back and to derive the
        ' zip path.
        filePath = SaveFileDialog1.FileName
        ' UTF8Encoding(False) writes the file without a byte-order mark.
        Dim writer As New XmlTextWriter(SaveFileDialog1.FileName, New UTF8Encoding(False))
        strXMLFilePath = SaveFileDialog1.FileName
        writer.Formatting = Formatting.Indented
        '---form details
        writer.WriteStartDocument() ' <?xml version="1.0"?>
        ' The ns2 prefix is written into the element name literally, and the xmlns:ns2 attribute
        ' written next binds it.
        writer.WriteStartElement("ns2:FORM15G")
        writer.WriteAttributeString("xmlns:ns2", "http://incometaxindiaefiling.gov.in/FORM15G")
        writer.WriteAttributeString("xmlns", "http://incometaxindiaefiling.gov.in/common")
        writer.WriteStartElement("ns2:FormCreationInfo")
        writer.WriteStartElement("CreationInfo")
        writer.WriteElementString("SWVersionNo", Application.ProductVersion.ToString)
        writer.WriteElementString("SWCreatedBy", "TaxPro")
        writer.WriteElementString("XMLCreatedBy", "TaxPro e-TDS")
        writer.WriteElementString("XMLCreationDate", Date.Today.ToString("yyyy-MM-dd"))
        writer.WriteEndElement()
        writer.WriteStartElement("Form_Details")
        writer.WriteElementString("FormName", "FORM15G")
        ' AssessmentYear takes the last four characters of the year label and FinancialYr takes
        ' the first four. For "AAAA-BBBB" these are "BBBB" and "AAAA".
        writer.WriteElementString("AssessmentYear", VB.Right(lblFY.Text, 4))
        writer.WriteElementString("SchemaVer", "V1.0")
        writer.WriteElementString("FormVer", "1.0")
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteStartElement("ns2:Form15GDtls")
        writer.WriteElementString("ns2:TAN", txtTAN.Text.Trim)
        writer.WriteElementString("ns2:Quarter", cboQuarter.Text)
        writer.WriteElementString("ns2:FinancialYr", VB.Left(lblFY.Text, 4))
        writer.WriteElementString("ns2:FilingType", "C")
        writer.WriteElementString("ns2:AcknowledgeNumber", txtAckNo.Text)
        writer.WriteStartElement("ns2:Part1Dtls")
        '-----------------------------------Basic Details!-------------------------
        For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            If sprBasicDetails_Sheet1.Cells(i, 0).Text.Trim <> "" Then
                writer.WriteStartElement("ns2:Part1")
                writer.WriteStartElement("ns2:Basicdtls")
                writer.WriteElementString("ns2:AssesseeName", sprBasicDetails_Sheet1.Cells(i, 3).Text.Trim)
                writer.WriteElementString("ns2:AssesseePAN", sprBasicDetails_Sheet1.Cells(i, 4).Text.Trim)
                ' Status text maps to codes 1 to 9. Text matching none of these writes no Status
                ' element at all.
                If sprBasicDetails_Sheet1.Cells(i, 5).Text = "Individual" Then
                    writer.WriteElementString("ns2:Status", "1")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "HUF" Then
                    writer.WriteElementString("ns2:Status", "2")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "AOP/BOI" Then
                    writer.WriteElementString("ns2:Status", "3")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Trust" Then
                    writer.WriteElementString("ns2:Status", "4")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Local Authority" Then
                    writer.WriteElementString("ns2:Status", "5")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Artificial Juridical Person" Then
                    writer.WriteElementString("ns2:Status", "6")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Co-operative Society" Then
                    writer.WriteElementString("ns2:Status", "7")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Co-operative Bank" Then
                    writer.WriteElementString("ns2:Status", "8")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Private Discretionary Trust" Then
                    writer.WriteElementString("ns2:Status", "9")
                End If
                ' Residential status text maps to RES, NRI or NOR. Any other text omits the
                ' element.
                If sprBasicDetails_Sheet1.Cells(i, 7).Text = "Resident" Then
                    writer.WriteElementString("ns2:ResidentialStatus", "RES")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 7).Text = "Non Resident" Then
                    writer.WriteElementString("ns2:ResidentialStatus", "NRI")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 7).Text = "R-NOR" Then
                    writer.WriteElementString("ns2:ResidentialStatus", "NOR")
                End If
                writer.WriteElementString("ns2:PreviousYr", VB.Left(sprBasicDetails_Sheet1.Cells(i, 6).Text, 4))
                writer.WriteElementString("ns2:FlatDoorNo", sprBasicDetails_Sheet1.Cells(i, 8).Text.Trim)
                ' In the sheet, premises is read from column 10 and the road from column 9. When
                ' either cell is empty, an empty element is still written.
                If sprBasicDetails_Sheet1.Cells(i, 10).Text <> "" Then
                    writer.WriteElementString("ns2:PremisesName", sprBasicDetails_Sheet1.Cells(i, 10).Text.Trim)
                Else
                    writer.WriteElementString("ns2:PremisesName", "")
                End If
                If sprBasicDetails_Sheet1.Cells(i, 9).Text <> "" Then
                    writer.WriteElementString("ns2:RoadOrStreet", sprBasicDetails_Sheet1.Cells(i, 9).Text.Trim)
                Else
                    writer.WriteElementString("ns2:RoadOrStreet", "")
                End If
                writer.WriteElementString("ns2:LocalityOrArea", sprBasicDetails_Sheet1.Cells(i, 11).Text.Trim)
                writer.WriteElementString("ns2:CityOrTownOrDistrict", sprBasicDetails_Sheet1.Cells(i, 12).Text.Trim)
                writer.WriteElementString("ns2:StateCode", StateNameToCode(sprBasicDetails_Sheet1.Cells(i, 13).Text.Trim))
                writer.WriteElementString("ns2:PinCode", sprBasicDetails_Sheet1.Cells(i, 14).Text.Trim)
                writer.WriteElementString("ns2:EmailAddress", sprBasicDetails_Sheet1.Cells(i, 15).Text.Trim)
                If sprBasicDetails_Sheet1.Cells(i, 16).Text <> "" Then
                    ' Val parses the leading number, so "022" becomes 22. An empty cell skips the
                    ' element, unlike MobileNo below, which is always written and gives 0 when
                    ' empty.
                    writer.WriteElementString("ns2:STDcode", Val(sprBasicDetails_Sheet1.Cells(i, 16).Text.Trim))
                End If
                If sprBasicDetails_Sheet1.Cells(i, 17).Text <> "" Then
                    writer.WriteElementString("ns2:PhoneNo", Val(sprBasicDetails_Sheet1.Cells(i, 17).Text.Trim))
                End If
                writer.WriteElementString("ns2:MobileNo", Val(sprBasicDetails_Sheet1.Cells(i, 18).Text.Trim))
                If sprBasicDetails_Sheet1.Cells(i, 19).Text = "Yes" Then
                    writer.WriteElementString("ns2:TaxAssessedFlag", "Y")
                Else
                    writer.WriteElementString("ns2:TaxAssessedFlag", "N")
                End If
                If sprBasicDetails_Sheet1.Cells(i, 20).Text <> "" Then
                    writer.WriteElementString("ns2:LatestAsstYr", VB.Left(sprBasicDetails_Sheet1.Cells(i, 20).Text.Trim, 4))
                End If
                writer.WriteElementString("ns2:EstimatedInc", Val(sprBasicDetails_Sheet1.Cells(i, 21).Value))
                writer.WriteElementString("ns2:EstimatedTotalIncPrvYr", Val(sprBasicDetails_Sheet1.Cells(i, 22).Value))
                writer.WriteElementString("ns2:TotalNoOfForm15g", Val(sprBasicDetails_Sheet1.Cells(i, 23).Value))
                writer.WriteElementString("ns2:AggregateAmtForm15g", Val(sprBasicDetails_Sheet1.Cells(i, 24).Value))
                ' Column 2 is also the key matched against the income sheet's column 1 below.
                ' Duplicate ids would attach the same income rows to each of those declarants.
                writer.WriteElementString("ns2:UniqueIdNumber", sprBasicDetails_Sheet1.Cells(i, 2).Text)
                ' A cell that does not parse as a date writes an empty element instead of failing
                ' in CDate.
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 25).Text) Then
                    writer.WriteElementString("ns2:DeclarationDate", CDate(sprBasicDetails_Sheet1.Cells(i, 25).Text).ToString("yyyy-MM-dd"))
                Else
                    writer.WriteElementString("ns2:DeclarationDate", "")
                End If
                writer.WriteElementString("ns2:AmtOfIncPaid", Val(sprBasicDetails_Sheet1.Cells(i, 26).Value))
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 27).Text) Then
                    writer.WriteElementString("ns2:DateIncPaid", CDate(sprBasicDetails_Sheet1.Cells(i, 27).Text).ToString("yyyy-MM-dd"))
                Else
                    writer.WriteElementString("ns2:DateIncPaid", "")
                End If
                ' RecordType is the first character of column 0, the same cell that decides
                ' whether the row is written at all.
                writer.WriteElementString("ns2:RecordType", VB.Left(sprBasicDetails_Sheet1.Cells(i, 0).Text, 1))
                writer.WriteEndElement()
                '-----------------------------------Basic Details!-------------------------
                '----------------------------------Income Details!-------------------------
                writer.WriteStartElement("ns2:IncomeDtls")

                ' Every income row is rescanned for each basic row, so the work grows with the
                ' product of the two row counts.
                For j = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                    If sprIncomeDetails_Sheet1.Cells(j, 1).Text.Trim = sprBasicDetails_Sheet1.Cells(i, 2).Text.Trim Then
                        writer.WriteStartElement("ns2:IncomeDtl")
                        ' SrlNo is the grid position j+1, not a count within this declarant.
                        ' Matches on rows 2 and 5 therefore number 3 and 6.
                        writer.WriteElementString("ns2:SrlNo", (j + 1).ToString)
                        writer.WriteElementString("ns2:IdenficationNum", sprIncomeDetails_Sheet1.Cells(j, 3).Text)
                        writer.WriteElementString("ns2:NatureOfInc", sprIncomeDetails_Sheet1.Cells(j, 5).Text)
                        If sprIncomeDetails_Sheet1.Cells(j, 4).Text <> "" Then
                            ' Only the text before the first hyphen is kept, so "ABC-text" writes
                            ' "ABC". A cell with no hyphen is written whole.
                            Dim strTokens As String() = Split(sprIncomeDetails_Sheet1.Cells(j, 4).Text, "-")
                            writer.WriteElementString("ns2:DeductSection", strTokens(0).ToString)
                        Else
                            writer.WriteElementString("ns2:DeductSection", "")
                        End If
                        writer.WriteElementString("ns2:AmtOfInc", Val(sprIncomeDetails_Sheet1.Cells(j, 6).Value))
                        writer.WriteEndElement()
                    End If
                Next
                writer.WriteEndElement()
                '----------------------------------Income Details!-------------------------
                writer.WriteEndElement()
            End If
        Next
        '----------------

        writer.WriteEndElement()
        ' Closes Form15GDtls and then the root; WriteEndDocument closes anything still open.
        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
        ' blnCheckXMLFileForValidation, tested after zipping, is read after this call.
        CheckXMLFileForValidation(1)

        Dim objFile As New FileInfo(filePath)
        ' A VB array declared with an upper bound of Length has Length+1 bytes. Only the count
        ' returned by Read is written, so the extra byte never reaches the zip.
        Dim buffer(objFile.Length) As Byte
        Dim intNoOfBytes As Integer

        ' The zip takes the XML path with its extension swapped, for example "name.xml" becomes
        ' "name.zip".
        Dim strZipFilePath = Path.ChangeExtension(filePath, "zip")
        Dim fsr As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        ' Any earlier zip at that path is removed before a new one is created.
        If File.Exists(strZipFilePath) Then
            File.Delete(strZipFilePath)
        End If

        Dim objfilestream As New FileStream(strZipFilePath, FileMode.Create, FileAccess.Write)
        Dim strmzipoutputstream As ZipOutputStream
        strmzipoutputstream = New ZipOutputStream(objfilestream)

        ' The entry carries only the file name, so the archive holds one file with no folder path.
        Dim objzipentry As New ZipEntry(Path.GetFileName(filePath))
        strmzipoutputstream.PutNextEntry(objzipentry)

        ' The whole file is read in one call into the buffer sized from its length.
        intNoOfBytes = fsr.Read(buffer, 0, buffer.Length)
        strmzipoutputstream.Write(buffer, 0, intNoOfBytes)
        ' Closing the zip stream finishes the archive before the file streams are closed.
        strmzipoutputstream.Close()
        objfilestream.Close()
        fsr.Close()

        ' Validation runs on the XML file after it has already been zipped, so validation results
        ' do not stop the zip from being created.
        If blnCheckXMLFileForValidation = True Then
            ValidateXML(strXMLFilePath)
        End If

        ' Signing is optional. It works on the zip, not the XML, and gets the TAN trimmed and
        ' uppercased.
        If MsgBox("Do you want to generate Signature File for uploading statement? (If yes make sure DSC USB Token is connected and Token Drivers are installed properly)", vbQuestion + vbYesNo, "Generate Signature File") = MsgBoxResult.Yes Then
            lblStatus.Text = "Generating Signature File..."
            GenerateSignatureFile(strZipFilePath, txtTAN.Text.ToUpper.Trim, txtPRPAN.Text)
            lblStatus.Text = ""
        End If
' The normal path and the error path both leave the method here.
L0:
        Exit Sub
L1:
        ' The zip stream itself is not closed here, only the two file streams, and only when they
        ' were created before the error.
        If fsr IsNot Nothing Then fsr.Close()
        If objfilestream IsNot Nothing Then objfilestream.Close()
        MsgBox("Error at FrmForm15GSupplement : GenerateRevisedXML: " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and continues at L0, so the error is reported and not
        ' raised to the caller.
        Resume L0
    End Sub
#End Region
End Class
