' Builds the quarterly Form 15G XML statement from this form's header fields, its grid of
' declarant rows and the income rows stored for the same assessee, then validates the file, zips
' it beside itself and can generate a signature file for the zip. GenerateOriginalXML runs the
' whole chain: the save dialog fixes the path, an XmlTextWriter writes the header and body,
' ValidateXML checks the finished file, and the zip is built from the form-level filePath. Each
' grid row becomes one Part1 element, joined to its income rows by UIN. btnValidate_Click only
' passes 0 to CheckXMLFileForValidation and uses the same single-handler error pattern.
Imports System.IO
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient
Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    Private Sub GenerateOriginalXML()
        ' Any runtime failure from here on jumps to err_Renamed, which closes whichever writer or
        ' streams exist and reports Err.Description instead of letting the exception escape.
        On Error GoTo err_Renamed
        Dim File As String
        Dim AppVer As String
        Dim SaveFileDialog1 As New SaveFileDialog
        AppVer = Application.ProductVersion.ToString
        SaveFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 0
        ' The default name joins the TAN, the FY label with its hyphens removed, the literal 15G
        ' and the quarter text. Cancelling the dialog leaves before any file is created.
        SaveFileDialog1.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15G" & cboQuarter.Text
        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' filePath is a form-level field, not a local. The zip step below reads it again after the
        ' writer has closed the file.
        filePath = SaveFileDialog1.FileName
        Dim objXmlTextWriter As XmlTextWriter
        ' UTF8Encoding(False) writes the file without a byte-order mark.
        objXmlTextWriter = New XmlTextWriter(SaveFileDialog1.FileName, New System.Text.UTF8Encoding(False))
        File = SaveFileDialog1.FileName
        With objXmlTextWriter
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            ' Prefixed names are written as literal strings and the two namespaces are declared as
            ' explicit attributes, so unprefixed elements such as CreationInfo fall in the default
            ' common namespace.
            .WriteStartElement("ns2:FORM15G") '******************** Header Starts
            .WriteAttributeString("xmlns:ns2", "http://incometaxindiaefiling.gov.in/FORM15G")
            .WriteAttributeString("xmlns", "http://incometaxindiaefiling.gov.in/common")
            .WriteStartElement("ns2:FormCreationInfo") 'Header Starts
            '-------------------------------
            .WriteStartElement("CreationInfo")
            .WriteElementString("SWVersionNo", Application.ProductVersion.ToString)
            .WriteElementString("SWCreatedBy", "TaxPro")
            .WriteElementString("XMLCreatedBy", "TaxPro e-TDS")
            .WriteElementString("XMLCreationDate", Date.Today.ToString("yyyy-MM-dd"))
            .WriteEndElement()
            '---------------------------------
            .WriteStartElement("Form_Details")
            .WriteElementString("FormName", "FORM15G")
            ' AssessmentYear takes the last four characters of the FY label, while FinancialYr
            ' takes the first four.
            .WriteElementString("AssessmentYear", Strings.Right(lblFY.Text, 4))
            .WriteElementString("SchemaVer", "V1.0")
            .WriteElementString("FormVer", "1.0")
            .WriteEndElement() 'form details
            .WriteEndElement() 'Header ends
            'XML body starts here
            .WriteStartElement("ns2:Form15GDtls") 'body 
            .WriteElementString("ns2:TAN", txtTAN.Text.Trim)
            .WriteElementString("ns2:Quarter", cboQuarter.Text)
            .WriteElementString("ns2:FinancialYr", Strings.Left(lblFY.Text, 4))
            ' Original writes FilingType O. Revised writes C followed by the acknowledgement
            ' number. Any other return type text writes neither element.
            If cboReturnType.Text = "Original" Then
                .WriteElementString("ns2:FilingType", "O")
            ElseIf cboReturnType.Text = "Revised" Then
                .WriteElementString("ns2:FilingType", "C")
                .WriteElementString("ns2:AcknowledgeNumber", txtAckNo.Text)
            End If
            .WriteStartElement("ns2:Part1Dtls")
            Dim strSql As String
            Dim tblIncomeDetails As DataTable
            ' All income rows for this assessee, FY, quarter and return type are loaded once and
            ' filtered per grid row below. Text values are escaped, and Val turns a non-numeric
            ' assessee number into 0.
            strSql = "Select SrNo,UIN,IdenficationNum,Section,NatureofIncome,Amount from TDS_Form15GSupIncomeDetail where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & MySqlHelper.EscapeString(lblFY.Text) & "' and Quarter='" & MySqlHelper.EscapeString(cboQuarter.Text) & "' and ReturnType='" & MySqlHelper.EscapeString(cboReturnType.Text) & "'"
            tblIncomeDetails = Connect.GetTable(strSql)

            ' One Part1 is written for each row index below NonEmptyRowCount, reading fixed column
            ' positions in the grid.
            For i = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                .WriteStartElement("ns2:Part1")
                .WriteStartElement("ns2:Basicdtls")
                .WriteElementString("ns2:AssesseeName", sprBasicDetails_Sheet1.Cells(i, 3).Text.Trim)
                .WriteElementString("ns2:AssesseePAN", sprBasicDetails_Sheet1.Cells(i, 4).Text.Trim)
                ' Status text maps to codes 1 through 9. Text that matches none of the listed
                ' values leaves the Status element out entirely.
                If sprBasicDetails_Sheet1.Cells(i, 5).Text = "Individual" Then
                    .WriteElementString("ns2:Status", "1")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "HUF" Then
                    .WriteElementString("ns2:Status", "2")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "AOP/BOI" Then
                    .WriteElementString("ns2:Status", "3")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Trust" Then
                    .WriteElementString("ns2:Status", "4")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Local Authority" Then
                    .WriteElementString("ns2:Status", "5")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Artificial Juridical Person" Then
                    .WriteElementString("ns2:Status", "6")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Co-operative Society" Then
                    .WriteElementString("ns2:Status", "7")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Co-operative Bank" Then
                    .WriteElementString("ns2:Status", "8")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 5).Text = "Private Discretionary Trust" Then
                    .WriteElementString("ns2:Status", "9")
                End If
                ' Residency follows the same pattern: RES, NRI or NOR, and no element for any
                ' other text.
                If sprBasicDetails_Sheet1.Cells(i, 7).Text = "Resident" Then
                    .WriteElementString("ns2:ResidentialStatus", "RES")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 7).Text = "Non Resident" Then
                    .WriteElementString("ns2:ResidentialStatus", "NRI")
                ElseIf sprBasicDetails_Sheet1.Cells(i, 7).Text = "R-NOR" Then
                    .WriteElementString("ns2:ResidentialStatus", "NOR")
                End If
                ' Only the first four characters of the previous-year cell are kept.
                .WriteElementString("ns2:PreviousYr", Strings.Left(sprBasicDetails_Sheet1.Cells(i, 6).Text, 4))
                .WriteElementString("ns2:FlatDoorNo", sprBasicDetails_Sheet1.Cells(i, 8).Text.Trim)
                ' PremisesName comes from column 10 and is written before RoadOrStreet from column
                ' 9. Both are always written, as empty elements when the cell is blank.
                If sprBasicDetails_Sheet1.Cells(i, 10).Text <> "" Then
                    .WriteElementString("ns2:PremisesName", sprBasicDetails_Sheet1.Cells(i, 10).Text.Trim)
                Else
                    .WriteElementString("ns2:PremisesName", "")
                End If
                If sprBasicDetails_Sheet1.Cells(i, 9).Text <> "" Then
                    .WriteElementString("ns2:RoadOrStreet", sprBasicDetails_Sheet1.Cells(i, 9).Text.Trim)
                Else
                    .WriteElementString("ns2:RoadOrStreet", "")
                End If

                .WriteElementString("ns2:LocalityOrArea", sprBasicDetails_Sheet1.Cells(i, 11).Text.Trim)
                .WriteElementString("ns2:CityOrTownOrDistrict", sprBasicDetails_Sheet1.Cells(i, 12).Text.Trim)
                ' The state name in the grid is converted to a code through
                ' TaxPro_TDS.StateNameToCode before it is written.
                .WriteElementString("ns2:StateCode", TaxPro_TDS.StateNameToCode(sprBasicDetails_Sheet1.Cells(i, 13).Text.Trim))
                .WriteElementString("ns2:PinCode", sprBasicDetails_Sheet1.Cells(i, 14).Text.Trim)
                .WriteElementString("ns2:EmailAddress", sprBasicDetails_Sheet1.Cells(i, 15).Text.Trim)
                ' STD code and phone are left out when blank. Val keeps only the numeric value, so
                ' a cell reading 022 is written as 22. MobileNo is always written, so a blank
                ' mobile becomes 0.
                If sprBasicDetails_Sheet1.Cells(i, 16).Text <> "" Then
                    .WriteElementString("ns2:STDcode", Val(sprBasicDetails_Sheet1.Cells(i, 16).Text.Trim()))
                End If
                If sprBasicDetails_Sheet1.Cells(i, 17).Text <> "" Then
                    .WriteElementString("ns2:PhoneNo", Val(sprBasicDetails_Sheet1.Cells(i, 17).Text.Trim()))
                End If
                .WriteElementString("ns2:MobileNo", Val(sprBasicDetails_Sheet1.Cells(i, 18).Text.Trim()))
                ' Only the exact text Yes yields Y; every other value, blank included, yields N.
                If sprBasicDetails_Sheet1.Cells(i, 19).Text = "Yes" Then
                    .WriteElementString("ns2:TaxAssessedFlag", "Y")
                Else
                    .WriteElementString("ns2:TaxAssessedFlag", "N")
                End If
                If sprBasicDetails_Sheet1.Cells(i, 20).Text <> "" Then
                    .WriteElementString("ns2:LatestAsstYr", Strings.Left(sprBasicDetails_Sheet1.Cells(i, 20).Text.Trim, 4))
                End If
                ' These four amounts and counts go through Val on the cell value, so blank or
                ' non-numeric cells are written as 0.
                .WriteElementString("ns2:EstimatedInc", Val(sprBasicDetails_Sheet1.Cells(i, 21).Value))
                .WriteElementString("ns2:EstimatedTotalIncPrvYr", Val(sprBasicDetails_Sheet1.Cells(i, 22).Value))
                .WriteElementString("ns2:TotalNoOfForm15g", Val(sprBasicDetails_Sheet1.Cells(i, 23).Value))
                .WriteElementString("ns2:AggregateAmtForm15g", Val(sprBasicDetails_Sheet1.Cells(i, 24).Value))
                ' Column 2 supplies both the UniqueIdNumber and the UIN key used to find this
                ' row's income details.
                .WriteElementString("ns2:UniqueIdNumber", sprBasicDetails_Sheet1.Cells(i, 2).Text)
                ' Parseable dates are rewritten as yyyy-MM-dd; anything IsDate rejects produces an
                ' empty element rather than none.
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 25).Text) Then
                    .WriteElementString("ns2:DeclarationDate", CDate(sprBasicDetails_Sheet1.Cells(i, 25).Text).ToString("yyyy-MM-dd"))
                Else
                    .WriteElementString("ns2:DeclarationDate", "")
                End If
                .WriteElementString("ns2:AmtOfIncPaid", Val(sprBasicDetails_Sheet1.Cells(i, 26).Value))
                If IsDate(sprBasicDetails_Sheet1.Cells(i, 27).Text) Then
                    .WriteElementString("ns2:DateIncPaid", CDate(sprBasicDetails_Sheet1.Cells(i, 27).Text).ToString("yyyy-MM-dd"))
                Else
                    .WriteElementString("ns2:DateIncPaid", "")
                End If
                .WriteEndElement()
                ' IncomeDtls is opened even when no income rows match, so such a declarant gets an
                ' empty IncomeDtls element.
                .WriteStartElement("ns2:IncomeDtls")
                Dim aRow As DataRow()
                ' The UIN is inserted into the DataTable.Select filter inside single quotes
                ' without escaping.
                aRow = tblIncomeDetails.Select("UIN='" & sprBasicDetails_Sheet1.Cells(i, 2).Text.Trim & "'")
                If aRow.Count > 0 Then
                    For Each Row As DataRow In aRow

                        .WriteStartElement("ns2:IncomeDtl")
                        .WriteElementString("ns2:SrlNo", Row("SrNo").ToString)
                        .WriteElementString("ns2:IdenficationNum", Row("IdenficationNum").ToString)
                        .WriteElementString("ns2:NatureOfInc", Row.Item("NatureofIncome").ToString)
                        If Row("Section").ToString <> "" Then
                            Dim str() As String
                            ' Only the text before the first hyphen is kept, so a Section value of
                            ' 194A-Interest is written as 194A.
                            str = Split(Row("Section").ToString, "-", -1)
                            .WriteElementString("ns2:DeductSection", str(0).ToString)
                        Else
                            .WriteElementString("ns2:DeductSection", "")
                        End If
                        .WriteElementString("ns2:AmtOfInc", Val(Row("Amount").ToString))
                        .WriteEndElement()
                    Next
                End If

                ' Closes IncomeDtls and then the Part1 of this grid row.
                .WriteEndElement()
                .WriteEndElement()
            Next
            ' Closes Part1Dtls and then Form15GDtls. WriteEndDocument closes the root element.
            .WriteEndElement()   'end of main-body
            .WriteEndElement()
            .WriteEndDocument()
            .Close()
        End With
        ' Validation runs only after Close, so it sees the complete file on disk.
        ValidateXML(File)
        Dim di As IO.FileInfo
        Dim zipPath As String
        di = New IO.FileInfo(filePath)
        ' A VB array declared with upper bound di.Length holds one byte more than the file. The
        ' count that Read returns limits what is written into the zip.
        Dim fileBytes(di.Length) As Byte
        zipPath = Path.ChangeExtension(filePath, "zip")
        Dim fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
        ' Any earlier zip with the same name is deleted before the new one is created.
        If System.IO.File.Exists(zipPath) = True Then System.IO.File.Delete(zipPath)
        Dim strmZipOutputStream As ZipOutputStream
        Dim zipEntry As ZipEntry
        ' Create a means to output to the zip file itself
        Dim fsOut As FileStream = New FileStream(zipPath, FileMode.Create, FileAccess.Write)
        ' We now create a Zip Output Stream to zip the files into
        strmZipOutputStream = New ZipOutputStream(fsOut)
        ' This next step creates a "ZipEntry" for the file, 
        ' using just the Filename portion of the original file's path
        ' (zipped files have no 'path', just a name)
        zipEntry = New ZipEntry(Path.GetFileName(filePath))
        ' Add the ZipEntry to the ZipOutputStream; we are ready to
        ' write the data to the Zip file now
        strmZipOutputStream.PutNextEntry(zipEntry)
        ' The XML is read with one Read call, and only sourceBytes bytes go into the entry.
        Dim sourceBytes As Integer = fs.Read(fileBytes, 0, fileBytes.Length)
        strmZipOutputStream.Write(fileBytes, 0, sourceBytes)
        ' The zip stream is closed before fsOut so its entry and directory records are flushed
        ' into the file.
        strmZipOutputStream.Close()
        fsOut.Close()
        fs.Close()
        ' The signature is generated for the zip path, with the TAN uppercased and trimmed and the
        ' PAN as entered. Answering No ends after zipping.
        If MsgBox("Do you want to generate Signature File for uploading statement? (If yes make sure DSC USB Token is connected and Token Drivers are installed properly)", vbQuestion + vbYesNo, "Generate Signature File") = vbYes Then
            lblStatus.Text = "Generating Signature File..."
            GenerateSignatureFile(zipPath, txtTAN.Text.ToUpper().Trim(), txtPRPAN.Text)
            lblStatus.Text = ""
        End If
Exit_Err:
        Exit Sub
err_Renamed:
        ' Each object is closed only if it was created before the failure.
        If objXmlTextWriter IsNot Nothing Then objXmlTextWriter.Close()
        If fs IsNot Nothing Then fs.Close()
        If fsOut IsNot Nothing Then fsOut.Close()
        MsgBox("Error at FrmForm15GSupplement : GenerateOriginalXML: " & vbCrLf & Err.Description, vbInformation)
        Resume Exit_Err
    End Sub

    ''' <summary>
    ''' Validation is delegated entirely to CheckXMLFileForValidation with argument 0; failures are
    ''' reported the same way as in generation.
    ''' </summary>
    Private Sub btnValidate_Click(sender As Object, e As EventArgs)
        On Error GoTo err_Renamed
        CheckXMLFileForValidation(0)
Exit_Err:
        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15GSupplement : btnValidate_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub
End Class
