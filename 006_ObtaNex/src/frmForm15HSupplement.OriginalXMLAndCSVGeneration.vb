' Two export routines on the Form 15H supplement form turn the declarant grid and the stored
' income-detail rows into files. The XML routine writes one Part1 element per grid row and nests
' under it that declarant's income lines, matched by the UIN in grid column 2 against rows fetched
' once from the database. It then zips the saved XML beside itself, optionally validates it, and
' can build a signature file for the zip. The CSV routine writes a basic-details file from the
' same grid and an income-details file into the same folder. Both take TAN, financial year,
' quarter and return type from form controls, which set the default file names and filter the
' database query.
Option Strict Off
Option Explicit On

Imports RestSharp
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports FarPoint.Win.Spread.Model
Imports System.Xml
Imports Newtonsoft.Json
Imports FarPoint.Win
Imports System.Data
Imports FarPoint.Win.Spread
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip
Imports CrystalDecisions.Shared


Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

#Region "XML Generation"

    ''' <summary>
    ''' Any runtime error jumps to ErrHandle, which shows the message and resumes at ExitPoint. The
    ''' success path also falls through to ExitPoint, so cleanup there runs either way. The chosen
    ''' path is stored in the form-level filePath as well as in ReturnPath.
    ''' </summary>
    Private Sub GenerateXMLOriginal()
        On Error GoTo ErrHandle

        Dim fs As SaveFileDialog = New SaveFileDialog
        Dim ReturnPath As String
        Dim CompVersion As String
        Dim n As Integer

        CompVersion = Application.ProductVersion.ToString

        fs.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        fs.FilterIndex = 0
        ' The default name joins TAN, the FY with hyphens removed, "15H" and the quarter. For
        ' example, TAN "ABCD12345E", FY "2023-2024" and quarter "Q1" give
        ' "ABCD12345E2023202415HQ1".
        fs.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15H" & cboQuarter.Text
        If fs.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        filePath = fs.FileName
        ReturnPath = fs.FileName

        ' UTF8Encoding(False) writes UTF-8 without a byte order mark at the start of the file.
        Dim writer As XmlTextWriter = New XmlTextWriter(fs.FileName, New System.Text.UTF8Encoding(False))

        writer.Formatting = System.Xml.Formatting.Indented
        writer.WriteStartDocument()
        ' The ns2 prefix used on every prefixed element is declared on this root. Unprefixed
        ' elements such as CreationInfo fall into the default namespace declared alongside it.
        writer.WriteStartElement("ns2:FORM15H")
        writer.WriteAttributeString("xmlns", "http://incometaxindiaefiling.gov.in/common")
        writer.WriteAttributeString("xmlns:ns2", "http://incometaxindiaefiling.gov.in/FORM15H")

        writer.WriteStartElement("ns2:FormCreationInfo")

        writer.WriteStartElement("CreationInfo")
        writer.WriteElementString("SWVersionNo", Application.ProductVersion.ToString)
        writer.WriteElementString("SWCreatedBy", "GalreRen")
        writer.WriteElementString("XMLCreatedBy", "GalreRen e-TDS")
        writer.WriteElementString("XMLCreationDate", Format(Now, "yyyy-MM-dd"))
        writer.WriteEndElement()

        writer.WriteStartElement("Form_Details")
        writer.WriteElementString("FormName", "FORM15H")
        ' The assessment year is the last four characters of the FY label and the financial year
        ' is the first four, so "2023-2024" gives 2024 here and 2023 below.
        writer.WriteElementString("AssessmentYear", Microsoft.VisualBasic.Right(lblFY.Text, 4))
        writer.WriteElementString("SchemaVer", "V1.0")
        writer.WriteElementString("FormVer", "1.0")
        writer.WriteEndElement()

        writer.WriteEndElement()
        ''''''''''''''''''''''''''Form15H Start''''''''''''''''''''''''''''''
        writer.WriteStartElement("ns2:Form15HDtls")
        writer.WriteElementString("ns2:TAN", txtTAN.Text)
        writer.WriteElementString("ns2:Quarter", cboQuarter.Text)
        writer.WriteElementString("ns2:FinancialYr", Microsoft.VisualBasic.Left(lblFY.Text, 4))
        ' Only "Original" (O) and "Revised" (C) produce a FilingType; any other text leaves the
        ' element out.
        If cboReturnType.Text = "Original" Then
            writer.WriteElementString("ns2:FilingType", "O")
        ElseIf cboReturnType.Text = "Revised" Then
            writer.WriteElementString("ns2:FilingType", "C")
        End If


        writer.WriteStartElement("ns2:Part1Dtls")

        Dim SqlQuery As String

        ' The query fetches every income line for this assessee, FY, quarter and return type,
        ' sorted by SrNo. It runs once, and each declarant's lines are picked out in memory inside
        ' the loop.
        SqlQuery = "Select * from TDS_Form15HSupIncomeDetail where AssesseeNo=" & lblAssesseeNo.Text & "  And FY='" & lblFY.Text & "' and Quarter='" & cboQuarter.Text & "' and ReturnType='" & cboReturnType.Text & "' order by SrNo"
        Dim dtIncomeDetails As DataTable
        dtIncomeDetails = GetTable(SqlQuery)

        ' Each grid row from 0 up to NonEmptyRowCount - 1 becomes one Part1 with Basicdtls and
        ' IncomeDtls children. The grid layout is: column 2 UIN, 3 name, 4 PAN, 5 DOB, 6 previous
        ' year, 7 to 13 address, 14 to 17 contact, and 18 onward the tax and amount fields.
        For n = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            writer.WriteStartElement("ns2:Part1")
            writer.WriteStartElement("ns2:Basicdtls")
            writer.WriteElementString("ns2:AssesseeName", sprBasicDetails_Sheet1.Cells(n, 3).Text.Trim)
            writer.WriteElementString("ns2:AssesseePAN", sprBasicDetails_Sheet1.Cells(n, 4).Text.Trim)

            ' A blank or unparseable date still writes the element, but empty, so the element
            ' order stays fixed.
            If IsDate(sprBasicDetails_Sheet1.Cells(n, 5).Text) Then
                writer.WriteElementString("ns2:AssesseeDOB", CDate(sprBasicDetails_Sheet1.Cells(n, 5).Text.Trim).ToString("yyyy-MM-dd"))
            Else
                writer.WriteElementString("ns2:AssesseeDOB", "")
            End If
            ' Only the first four characters are kept, so "2023-24" becomes "2023".
            writer.WriteElementString("ns2:PreviousYr", Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(n, 6).Text.Trim, 4))




            writer.WriteElementString("ns2:FlatDoorNo", sprBasicDetails_Sheet1.Cells(n, 7).Text.Trim)
            ' PremisesName comes from column 9 and RoadOrStreet from column 8, so the XML order
            ' differs from the grid order. A blank cell yields an empty element rather than none.
            If sprBasicDetails_Sheet1.Cells(n, 9).Text <> "" Then
                writer.WriteElementString("ns2:PremisesName", sprBasicDetails_Sheet1.Cells(n, 9).Text.Trim)
            Else
                writer.WriteElementString("ns2:PremisesName", "")
            End If
            If sprBasicDetails_Sheet1.Cells(n, 8).Text <> "" Then
                writer.WriteElementString("ns2:RoadOrStreet", sprBasicDetails_Sheet1.Cells(n, 8).Text.Trim)
            Else
                writer.WriteElementString("ns2:RoadOrStreet", "")
            End If
            writer.WriteElementString("ns2:LocalityOrArea", sprBasicDetails_Sheet1.Cells(n, 10).Text.Trim)
            writer.WriteElementString("ns2:CityOrTownOrDistrict", sprBasicDetails_Sheet1.Cells(n, 11).Text.Trim)
            ' The grid holds the state as a name, and StateNameToCode supplies the value written.
            writer.WriteElementString("ns2:StateCode", StateNameToCode(sprBasicDetails_Sheet1.Cells(n, 12).Text))
            writer.WriteElementString("ns2:PinCode", sprBasicDetails_Sheet1.Cells(n, 13).Text.Trim)
            writer.WriteElementString("ns2:EmailAddress", sprBasicDetails_Sheet1.Cells(n, 14).Text.Trim)
            ' STD code and phone are left out entirely when blank. Val turns the text into a
            ' number, so leading zeros are dropped: "022" is written as 22.
            If sprBasicDetails_Sheet1.Cells(n, 15).Text <> "" Then
                writer.WriteElementString("ns2:STDcode", Val(sprBasicDetails_Sheet1.Cells(n, 15).Text.Trim))
            End If
            If sprBasicDetails_Sheet1.Cells(n, 16).Text <> "" Then
                writer.WriteElementString("ns2:PhoneNo", Val(sprBasicDetails_Sheet1.Cells(n, 16).Text.Trim))
            End If

            ' Mobile is always written; a blank cell gives Val's result of 0.
            writer.WriteElementString("ns2:MobileNo", Val(sprBasicDetails_Sheet1.Cells(n, 17).Text.Trim))

            ' Only the exact text "Yes" gives Y; a blank or anything else gives N.
            If sprBasicDetails_Sheet1.Cells(n, 18).Text = "Yes" Then
                writer.WriteElementString("ns2:TaxAssessedFlag", "Y")

            Else
                writer.WriteElementString("ns2:TaxAssessedFlag", "N")

            End If
            If sprBasicDetails_Sheet1.Cells(n, 19).Text <> "" Then
                writer.WriteElementString("ns2:LatestAsstYr", Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(n, 19).Text.Trim, 4))

            End If
            ' These four amounts go through Val, so non-numeric content is written as 0.
            writer.WriteElementString("ns2:EstimatedInc", Val(sprBasicDetails_Sheet1.Cells(n, 20).Value))
            writer.WriteElementString("ns2:EstimatedTotalIncPrvYr", Val(sprBasicDetails_Sheet1.Cells(n, 21).Value))
            writer.WriteElementString("ns2:TotalNoOfForm15H", Val(sprBasicDetails_Sheet1.Cells(n, 22).Value))
            writer.WriteElementString("ns2:AggregateAmtForm15H", Val(sprBasicDetails_Sheet1.Cells(n, 23).Value))
            ' The same column 2 value is the key used below to select this declarant's income
            ' lines.
            writer.WriteElementString("ns2:UniqueIdNumber", sprBasicDetails_Sheet1.Cells(n, 2).Text.Trim)


            If IsDate(sprBasicDetails_Sheet1.Cells(n, 24).Text) Then
                writer.WriteElementString("ns2:DeclarationDate", CDate(sprBasicDetails_Sheet1.Cells(n, 24).Text).ToString("yyyy-MM-dd"))
            Else
                writer.WriteElementString("ns2:DeclarationDate", "")
            End If
            writer.WriteElementString("ns2:AmtOfIncPaid", Val(sprBasicDetails_Sheet1.Cells(n, 25).Value))
            If IsDate(sprBasicDetails_Sheet1.Cells(n, 26).Text) Then
                writer.WriteElementString("ns2:DateIncPaid", CDate(sprBasicDetails_Sheet1.Cells(n, 26).Text).ToString("yyyy-MM-dd"))
            Else
                writer.WriteElementString("ns2:DateIncPaid", "")
            End If
            writer.WriteEndElement()


            writer.WriteStartElement("ns2:IncomeDtls")
            ' The filter compares UIN text exactly after trimming the grid value. For example,
            ' grid UIN "U01" picks every fetched row whose UIN is 'U01'.
            Dim row() As DataRow = dtIncomeDetails.Select("UIN='" & sprBasicDetails_Sheet1.Cells(n, 2).Text.Trim & "'")

            ' With no matching rows, IncomeDtls is still written, but empty.
            If row.Count > 0 Then
                For Each r As DataRow In row
                    writer.WriteStartElement("ns2:IncomeDtl")
                    writer.WriteElementString("ns2:SrlNo", r("SrNo").ToString)
                    writer.WriteElementString("ns2:IdenficationNum", r("IdenficationNum").ToString)
                    writer.WriteElementString("ns2:NatureOfInc", r("NatureofIncome").ToString)

                    If r("Section").ToString <> "" Then
                        Dim StrArray() As String
                        ' Only the text before the first hyphen is kept, so "194A-Interest"
                        ' becomes "194A". A value with no hyphen passes through whole.
                        StrArray = Split(r("Section").ToString, "-")
                        writer.WriteElementString("ns2:DeductSection", StrArray(0).ToString)
                    Else
                        writer.WriteElementString("ns2:DeductSection", "")
                    End If

                    writer.WriteElementString("ns2:AmtOfInc", r("Amount").ToString)
                    writer.WriteEndElement()
                Next
            End If

            ' This closes IncomeDtls, and the next line closes Part1, keeping every row's elements
            ' balanced.
            writer.WriteEndElement()
            writer.WriteEndElement()

        Next
        ' This closes Part1Dtls after all rows are written; the next close ends Form15HDtls.
        writer.WriteEndElement()


        writer.WriteEndElement()

        writer.WriteEndDocument()
        ' Closing flushes and releases the XML file. It has to happen before the file is reopened
        ' below for zipping.
        writer.Close()

        Dim crFileInfo As New FileInfo(filePath)

        ' A VB array bound is the upper index, so this buffer holds the file length plus one byte.
        ' The count actually read, not the buffer length, is what gets written to the zip.
        Dim crByteData(CInt(crFileInfo.Length)) As Byte

        Dim strZipFileName As String
        Dim objZipOut As ZipOutputStream
        Dim objZipEntry As ZipEntry
        ' The zip sits beside the XML with the same base name, so "X.xml" becomes "X.zip". The
        ' entry inside holds only the XML file name, not its folder.
        strZipFileName = System.IO.Path.ChangeExtension(filePath, "zip")

        Dim SrcStream As FileStream
        Dim DestStream As FileStream


        'Open the XML file to read the contents
        SrcStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)

        ' An existing zip of that name is deleted, so the archive always holds just this one
        ' entry.
        If File.Exists(strZipFileName) Then
            File.Delete(strZipFileName)
        End If

        'Open File to write the contents
        DestStream = New FileStream(strZipFileName, FileMode.Create, FileAccess.Write)

        'Open the Zip Stream
        objZipOut = New ZipOutputStream(DestStream)

        'Get the file detail
        objZipEntry = New ZipEntry(System.IO.Path.GetFileName(filePath))

        'Put into Zip File
        objZipOut.PutNextEntry(objZipEntry)

        ' The whole XML file is read in a single Read call into the buffer sized from its length.
        Dim intCount As Integer

        'Read from source file
        intCount = SrcStream.Read(crByteData, 0, crByteData.Length)

        'Write into Zip File
        objZipOut.Write(crByteData, 0, intCount)

        'Close the Zip
        objZipOut.Close()

        'Close Destination file
        DestStream.Close()

        'Close the source file
        SrcStream.Close()

        ' Validation, when enabled by the flag, runs on the XML path. The signature step that
        ' follows works on the zip.
        If blnCheckXMLFileForValidation Then ValidateXML(ReturnPath)
        Dim returnValue As Integer
        ' The signature file is built from the zip only when the user answers Yes. It receives the
        ' upper-cased trimmed TAN and the PAN text.
        returnValue = MsgBox("Do you want to generate Signature File for uploading statement? (If yes make sure DSC USB Token is connected and Token Drivers are installed properly)", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Generate Signature File")
        If returnValue = vbYes Then
            lblStatus.Text = "Generating Signature File..."
            GenerateSignatureFile(strZipFileName, txtTAN.Text.ToUpper.Trim, txtPRPAN.Text)
            lblStatus.Text = ""
        End If

' On Error Resume Next lets cleanup close objects that are already closed or were never created
' without raising a new error.
ExitPoint:
        On Error Resume Next
        If writer IsNot Nothing Then writer.Close()
        If objZipOut IsNot Nothing Then objZipOut.Close()
        If DestStream IsNot Nothing Then DestStream.Close()
        If SrcStream IsNot Nothing Then SrcStream.Close()
        Exit Sub

ErrHandle:
        ' After showing the error, control resumes at ExitPoint so any open writer and streams are
        ' closed.
        MsgBox("Error at FrmForm15HSupplement : GenerateXMLOriginal " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPoint

    End Sub

#End Region

    ''' <summary>
    ''' There is no error handler here, so exceptions propagate to the caller. Two files are
    ''' written: basic details to the path the user picks, and income details to a fixed name in the
    ''' same folder.
    ''' </summary>
    Private Sub GenerateCSV()
        ''''''''Form15H Start
        'BasicDetails

        Dim CurAppPath As String
        CurAppPath = Directory.GetParent(Application.StartupPath).FullName

        Dim fs As SaveFileDialog = New SaveFileDialog
        fs.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        fs.FilterIndex = 0
        ' The name follows the XML default with "15H-BasicDetails" in place of "15H", for example
        ' "ABCD12345E2023202415H-BasicDetailsQ1".
        fs.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15H-BasicDetails" & cboQuarter.Text
        If fs.ShowDialog() = DialogResult.Cancel Then Exit Sub

        Dim strFileName As String
        strFileName = fs.FileName

        ' This StreamWriter overwrites any existing file at the chosen path.
        Dim W1 As StreamWriter = New StreamWriter(strFileName)
        Dim StrText1 As String = ""
        Dim n As Integer, r As Integer

        StrText1 = "Unique Identification No."
        StrText1 = StrText1 & "," & "Name of Assessee (Declarant)"
        StrText1 = StrText1 & "," & "PAN of the Assessee"
        StrText1 = StrText1 & "," & "Aadhaar Number of the Assessee"

        StrText1 = StrText1 & "," & "Date of Birth"
        StrText1 = StrText1 & "," & "Previous year (P.Y.) (for which declaration is being made)"
        StrText1 = StrText1 & "," & "Country/Region"
        StrText1 = StrText1 & "," & "Flat / Door / Building"
        StrText1 = StrText1 & "," & "Road / Street / Block / Sector"

        StrText1 = StrText1 & "," & "Pincode"
        StrText1 = StrText1 & "," & "Post Office"
        StrText1 = StrText1 & "," & "Area/ Locality"
        StrText1 = StrText1 & "," & "District"
        StrText1 = StrText1 & "," & "State"
        StrText1 = StrText1 & "," & "Email"
        StrText1 = StrText1 & "," & "STD Code"
        StrText1 = StrText1 & "," & "Telephone No."
        StrText1 = StrText1 & "," & "Mobile No."

        StrText1 = StrText1 & "," & "Whether assessed to tax"
        StrText1 = StrText1 & "," & "Latest assessment year for which assessed"
        StrText1 = StrText1 & "," & "Estimated total income of the P.Y. (including income for which this declaration is made)"
        StrText1 = StrText1 & "," & "Estimated income for which this declaration is made"

        StrText1 = StrText1 & "," & "Total No. of Form No. 15H filed"
        StrText1 = StrText1 & "," & "Aggregate amount of income for which Form No.15H filed"
        StrText1 = StrText1 & "," & "Date on which Declaration is received"
        StrText1 = StrText1 & "," & "Amount of income paid"
        StrText1 = StrText1 & "," & "Date on which the income has been paid/credited"

        ' The extra Record Type header appears only for revised returns. Each data row gets a
        ' matching last field from grid column 1 under the same condition.
        If cboReturnType.Text = "Revised" Then StrText1 = StrText1 & "," & "Record Type (Only in case of correction)"

        W1.WriteLine(StrText1)

        For n = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1

            StrText1 = Trim(sprBasicDetails_Sheet1.Cells(n, 3).Text)
            ' Fields wrapped in double quotes can contain commas without splitting columns.
            ' Unquoted fields are written exactly as the cell text.
            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 4).Text.Trim & """"
            StrText1 = StrText1 & "," & UCase(Trim(sprBasicDetails_Sheet1.Cells(n, 5).Text))
            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 7).Text)

            ' Dates use the dd-MMM-yyyy format, for example 05-Mar-1950. An invalid or blank date
            ' leaves the field empty, so the column count stays unchanged.
            If IsDate(sprBasicDetails_Sheet1.Cells(n, 6).Text) Then
                StrText1 = StrText1 & "," & CDate(sprBasicDetails_Sheet1.Cells(n, 6).Text).ToString("dd-MMM-yyyy")
            Else
                StrText1 = StrText1 & "," & "" '“Dd-Mmm-Yyyy”
            End If

            StrText1 = StrText1 & "," & sprBasicDetails_Sheet1.Cells(n, 8).Text

            ' When column 17 contains a hyphen, only the trimmed part before it is written, so "A
            ' - B" becomes "A".
            If sprBasicDetails_Sheet1.Cells(n, 17).Text.Contains("-") Then
                StrText1 = StrText1 & "," & Trim(Split(sprBasicDetails_Sheet1.Cells(n, 17).Text, "-")(0))

            Else
                StrText1 = StrText1 & "," & sprBasicDetails_Sheet1.Cells(n, 17).Text
            End If

            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 9).Text.Trim & """"
            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 10).Text.Trim & """"
            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 14).Text)
            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 15).Text.Trim & """"
            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 12).Text.Trim & """"
            StrText1 = StrText1 & "," & """" & sprBasicDetails_Sheet1.Cells(n, 13).Text.Trim & """"


            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 16).Text)

            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 18).Text)

            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 19).Text)
            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 20).Text)
            StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 21).Text)

            ' Column 22 is written as its text, and column 23 as its raw cell value without Val.
            StrText1 = StrText1 & "," & sprBasicDetails_Sheet1.Cells(n, 22).Text
            StrText1 = StrText1 & "," & sprBasicDetails_Sheet1.Cells(n, 23).Value

            ' Val writes 0 for blank or non-numeric cells in these numeric fields.
            StrText1 = StrText1 & "," & Val(sprBasicDetails_Sheet1.Cells(n, 25).Value)


            StrText1 = StrText1 & "," & Val(sprBasicDetails_Sheet1.Cells(n, 24).Value)
            StrText1 = StrText1 & "," & Val(sprBasicDetails_Sheet1.Cells(n, 26).Value)

            StrText1 = StrText1 & "," & Val(sprBasicDetails_Sheet1.Cells(n, 27).Value)

            If IsDate(sprBasicDetails_Sheet1.Cells(n, 28).Text) Then
                StrText1 = StrText1 & "," & CDate(sprBasicDetails_Sheet1.Cells(n, 28).Text).ToString("dd-MMM-yyyy")
            Else
                StrText1 = StrText1 & "," & "" '“Dd-Mmm-Yyyy”
            End If

            StrText1 = StrText1 & "," & Val(sprBasicDetails_Sheet1.Cells(n, 29).Value)
            If IsDate(sprBasicDetails_Sheet1.Cells(n, 30).Text) Then
                StrText1 = StrText1 & "," & CDate(sprBasicDetails_Sheet1.Cells(n, 30).Text).ToString("dd-MMM-yyyy")
            Else
                StrText1 = StrText1 & "," & "" '“Dd-Mmm-Yyyy”
            End If


            If cboReturnType.Text = "Revised" Then StrText1 = StrText1 & "," & Trim(sprBasicDetails_Sheet1.Cells(n, 1).Text)
            W1.WriteLine(StrText1)
        Next
        W1.Close()
        W1.Dispose()

        ' The second file's path is built rather than chosen: the first file's folder plus TAN,
        ' FY, "15H-IncomeDetails", the quarter and ".csv". Any existing file of that name is
        ' deleted first.
        strFileName = System.IO.Path.GetDirectoryName(strFileName).ToString & "\" & txtTAN.Text & lblFY.Text.Replace("-", "") & "15H-IncomeDetails" & cboQuarter.Text & ".csv"
        If System.IO.File.Exists(strFileName) = True Then System.IO.File.Delete(strFileName)

        Dim SqlQuery As String

        'Income Calculation Details 
        SqlQuery = "Select UIN,IdenficationNum,NatureofIncome,Section,Amount from TDS_Form15HSupIncomeDetail where AssesseeNo=" & lblAssesseeNo.Text & "  And FY='" & lblFY.Text & "' and Quarter='" & cboQuarter.Text & "' and ReturnType='" & cboReturnType.Text & "' order by SrNo"

        Dim dtIncomeDetails As DataTable
        ' The rows come in SrNo order for this assessee, FY, quarter and return type, across all
        ' UINs.
        dtIncomeDetails = GetTable(SqlQuery)


        Dim fs1 As System.IO.StreamWriter = New System.IO.StreamWriter(strFileName)
        StrText1 = "Unique Identification No."
        StrText1 = StrText1 & ","
        ' This header is quoted because its text contains a comma.
        StrText1 = StrText1 & """" & "Identification number of relevant investment/account, etc." & """"
        StrText1 = StrText1 & "," & "Nature of income"
        StrText1 = StrText1 & "," & "Section under which tax is deductible"
        StrText1 = StrText1 & "," & "Amount of income"

        fs1.WriteLine(StrText1)

        For r = 0 To dtIncomeDetails.Rows.Count - 1
            StrText1 = dtIncomeDetails.Rows(r)("UIN").ToString
            StrText1 = StrText1 & "," & dtIncomeDetails.Rows(r)("IdenficationNum").ToString
            ' Nature of income and section are quoted and trimmed. UIN, identification number and
            ' amount are written raw.
            StrText1 = StrText1 & "," & """" & Trim(dtIncomeDetails.Rows(r)("NatureofIncome").ToString) & """"
            StrText1 = StrText1 & "," & """" & Trim(dtIncomeDetails.Rows(r)("Section").ToString) & """"
            StrText1 = StrText1 & "," & dtIncomeDetails.Rows(r)("Amount").ToString

            fs1.WriteLine(StrText1)
        Next
        fs1.Close()
        fs1.Dispose()

        ' The message shows the folder shared by both CSV files.
        ShowMessage("CSV file Generated Successfully in -" & System.IO.Path.GetDirectoryName(strFileName).ToString)

    End Sub

End Class
