' Supports a Form 15H supplement screen built on two spreadsheet grids, one for basic details and
' one for income details. It fills the basic grid's name and PAN dropdowns from a source picked in
' cboPANList, handles keyboard editing and Return-key navigation in the basic grid, prints the
' current grid, and writes a correction XML statement. The XML step nests, under each marked basic
' row, the income rows whose identifier matches that row's column 2. It then zips the XML beside
' it, may validate it depending on a form-level flag, and offers to create a signature file.
' Form-level DataTables, filePath and blnCheckXMLFileForValidation carry state between these
' handlers.
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The selected index picks the source: 0 reads this assessee's deductee rows, 1 reads every
    ''' assessee record, and 2 reads earlier supplement basic details. In each case strSQL lists
    ''' distinct PAN and name pairs aliased as DName, and strSQL2 loads full rows into a form-level
    ''' DataTable for later use.
    ''' </summary>
    Private Sub cboPANList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPANList.SelectedIndexChanged
        ' Any error shows a fixed message without the error text and leaves through L0.
        On Error GoTo L1

        Dim strSQL, strSQL2 As String
        strSQL = "" : strSQL2 = ""
        ' Rows are treated as hidden unless HideFlag is null or 0; only cases 0 and 1 apply this
        ' filter.
        Dim strCondition As String = "(HideFlag is null or HideFlag=0)"

        Select Case cboPANList.SelectedIndex
            Case 0
                strSQL = "Select Distinct PAN, DeducteeName as DName from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And " & strCondition & "  order by DeducteeName"

                strSQL2 = "Select * from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & "  And " & strCondition & "  order by DeducteeName"
                dtDeducteeInfo = New DataTable
                dtDeducteeInfo = Connect.GetTable(strSQL2)
            Case 1
                strSQL = "Select Distinct PAN, Assessee_Name as DName from TDS_AssesseeInfo Where " & strCondition & "  order by Assessee_Name"

                strSQL2 = "Select * from TDS_AssesseeInfo Where " & strCondition & "  order by Assessee_Name"
                dtAssesseeInfo = New DataTable
                dtAssesseeInfo = Connect.GetTable(strSQL2)
            Case 2
                'Need for Supplement 
                If GalreRen_TDS.CheckTableExist("TDS_Form15HSupBasicDetail") = False Then
                    ' Without the supplement table the handler returns before any dropdown is
                    ' rebuilt, so the grid keeps its previous lists.
                    Exit Sub
                End If
                ''Need to select from Earlier Form 
                strSQL = "Select Distinct PAN, AssesseeName as DName from TDS_Form15HSupBasicDetail Where AssesseeNo=" & lblAssesseeNo.Text & " order by AssesseeName"

                ' For Q4 the rows come from the prior financial year's Q4; with lblFY "2023-2024",
                ' Substring(0, 4) gives "2023" and the filter becomes FY '2022-2023'.
                If cboQuarter.Text = "Q4" Then
                    strSQL2 = "Select * from TDS_Form15HSupBasicDetail Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & Val(lblFY.Text.Substring(0, 4)) - 1 & "-" & lblFY.Text.Substring(0, 4) & "' And Quarter='Q4' order by AssesseeName"
                Else
                    ' Q2 and Q3 read the quarter before within the same FY label; for "Q3", Right
                    ' gives "3", Val minus 1 gives 2, so Quarter='Q2'.
                    If cboQuarter.Text <> "Q1" Then
                        strSQL2 = "Select * from TDS_Form15HSupBasicDetail Where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='Q" & Val(Microsoft.VisualBasic.Right(cboQuarter.Text, 1)) - 1 & "' order by AssesseeName"
                    Else
                        ' Q1 has no earlier quarter in the same year, so it reads Q1 rows of the
                        ' same FY.
                        strSQL2 = "Select * from TDS_Form15HSupBasicDetail Where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' And Quarter='Q1' order by AssesseeName"
                    End If
                End If
                dtPrevQuarter = New DataTable
                dtPrevQuarter = Connect.GetTable(strSQL2)
        End Select

        ' dtPAn is reloaded on every selection change, so the dropdowns always reflect the latest
        ' choice.
        dtPAn = New DataTable
        dtPAn = Connect.GetTable(strSQL)

        ' Both dropdowns are editable, so a user can pick a listed value or type one that is not
        ' in the list.
        Dim cboSNamePAN As New ComboBoxCellType
        Dim cboSPAN As New ComboBoxCellType
        cboSNamePAN.Editable = True
        cboSNamePAN.ListWidth = 300
        cboSPAN.Editable = True
        cboSPAN.ListWidth = 150

        ' Both arrays are sized to the row count; an empty result gives zero-length arrays and
        ' therefore empty dropdowns.
        Dim arrrSNamePAN(dtPAn.Rows.Count - 1), arrSPAN(dtPAn.Rows.Count - 1) As String
        Dim i As Integer = 0

        For i = 0 To dtPAn.Rows.Count - 1
            ' DBNull becomes an empty string so both arrays keep one entry per dtPAn row and share
            ' positions.
            arrSPAN(i) = IIf(IsDBNull(dtPAn.Rows(i).Item("PAN")), "", dtPAn.Rows(i).Item("PAN"))
            arrrSNamePAN(i) = IIf(IsDBNull(dtPAn.Rows(i).Item("DName")), "", dtPAn.Rows(i).Item("DName"))
        Next

        ''Column 4 Name 
        sprBasicDetails_Sheet1.Columns(4).CellType = cboSNamePAN
        ' Column 4 receives the name list.
        cboSNamePAN.Items = arrrSNamePAN

        ''Column 5 SPAN
        sprBasicDetails_Sheet1.Columns(5).CellType = cboSPAN
        ' Column 5 receives the PAN list.
        cboSPAN.Items = arrSPAN

L0:
        Exit Sub
L1:
        MsgBox("FrmForm15HSupplement-cboPANList_SelectedIndexChanged")
        Resume L0
    End Sub

    ''' <summary>
    ''' Any key sets the Tag of column 0 in the active row to "1". Delete and Escape clear only a
    ''' selected cell whose column and cell are both unlocked. Return moves the active cell
    ''' according to the current column, and columns not listed are left to the grid's default
    ''' behaviour.
    ''' </summary>
    Private Sub sprBasicDetails_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprBasicDetails.KeyDown

        ''For KeyUp we need to check while entering from Income Detail , so marked at 0th column row modified and for KeyDown we need to add delete event related code

        sprBasicDetails_Sheet1.Cells(sprBasicDetails_Sheet1.ActiveRowIndex, 0).Tag = "1"

        Dim i = sprBasicDetails_Sheet1.ActiveRowIndex
        Dim j = sprBasicDetails_Sheet1.ActiveColumnIndex
        ''Delete will be handled in form only for this form
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            ' VB And does not short-circuit, so both the selection check and the column lock check
            ' are always evaluated.
            If sprBasicDetails_Sheet1.IsSelected(i, j) And sprBasicDetails_Sheet1.Columns(j).Locked = False Then
                If sprBasicDetails_Sheet1.Cells(i, j).Locked = False Then
                    sprBasicDetails_Sheet1.Cells(i, j).ResetText()
                End If
            End If
        ElseIf e.KeyCode = Keys.Return Then
            Select Case sprBasicDetails_Sheet1.ActiveColumnIndex
                ' From column 2, Return skips column 3 and lands on column 4.
                Case 2
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex, sprBasicDetails_Sheet1.ActiveColumnIndex + 2)
                ' Each listed column steps one column to the right.
                Case 8, 9, 10, 11, 12, 14, 15, 16, 17, 18, 21, 22, 23, 24, 25, 26
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex, sprBasicDetails_Sheet1.ActiveColumnIndex + 1)
                ' Column 27 is treated as the last entry column, so Return wraps to column 1 of
                ' the next row.
                Case 27
                    sprBasicDetails_Sheet1.SetActiveCell(sprBasicDetails_Sheet1.ActiveRowIndex + 1, 1)
            End Select
        End If
    End Sub

    Private Sub tab15H_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles tab15H.Selected
        On Error GoTo L1
        ' Opening the income tab rebuilds its identifier dropdown from the current basic grid
        ' contents.
        If e.TabPageIndex = 1 Then
            PopulateUIN()
        End If
        ' Opening tab 2 runs the validation check with argument 0.
        If e.TabPageIndex = 2 Then
            CheckXMLFileForValidation(0)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : tab15H_Selected " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies column 3 text from each basic row up to NonEmptyRowCount into a non-editable list on
    ''' income column 1, so income rows can only choose values present at that moment. An empty grid
    ''' produces an empty list.
    ''' </summary>
    Private Sub PopulateUIN()
        Dim arrUIN(sprBasicDetails_Sheet1.NonEmptyRowCount - 1) As String
        For i As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            arrUIN(i) = sprBasicDetails_Sheet1.Cells(i, 3).Text
        Next
        Dim cboSIndex As New ComboBoxCellType
        cboSIndex.Editable = False
        cboSIndex.Items = arrUIN
        sprIncomeDetails_Sheet1.Columns(1).CellType = cboSIndex
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim strModuleName As String = ""
        ' The /n and /c markers inside this header are passed through to PrintSpreadSheet
        ' unchanged.
        strModuleName = "F.Y. - " & Me.lblFY.Text & "   Quarter  - " & cboQuarter.Text & "  ReturnType  - " & cboReturnType.Text & " /n /n Assessee Name  - " & lblAssesseeName.Text & "  TAN  - " & txtTAN.Text & " /n /n /c Form 15H Statement"
        If tab15H.SelectedIndex = 0 Then
            ' Frozen columns are cleared only for printing the basic grid.
            sprBasicDetails_Sheet1.FrozenColumnCount = 0
            PrintSpreadSheet(sprBasicDetails, strModuleName & "-Basic Details " & "/n ", "GalreRen e-TDS")
        ElseIf tab15H.SelectedIndex = 1 Then
            PrintSpreadSheet(sprIncomeDetails, strModuleName & "-Income Details " & "/n ", "GalreRen e-TDS")
        End If
        ' This runs whichever tab was printed, so the basic grid ends with five frozen columns
        ' either way; an error skips it.
        sprBasicDetails_Sheet1.FrozenColumnCount = 5
L0:
        Exit Sub
L1:
        MsgBox("Error at FrmForm15HSupplement : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnGenerateXML_Click(sender As Object, e As EventArgs) Handles btnGenerateXML.Click
        ' An original return needs no acknowledgement number. Other return types must have one,
        ' and an empty value returns before generation or validation runs.
        If cboReturnType.Text = "Original" Then
            GenerateCSV()
        Else
            If txtAckNo.Text = "" Then
                MsgBox("Give the Acknowledgement No. of Original Statement")
                txtAckNo.Focus()
                Exit Sub
            Else
                GenerateCSV()
            End If
        End If
        ' Validation runs after generation on both accepted paths.
        btnValidateData_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' With lblFY "2023-2024" and quarter "Q2", the suggested file name is the TAN followed by
    ''' "20232024", then "15H", then "Q2". Cancelling the dialog returns before anything is written.
    ''' </summary>
    Private Sub GenerateXMLRevised()
        On Error GoTo L1
        Dim strVersion As String
        Dim sfdSaveXMLFile As New System.Windows.Forms.SaveFileDialog
        strVersion = Application.ProductVersion.ToString

        sfdSaveXMLFile.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        sfdSaveXMLFile.FilterIndex = 0
        sfdSaveXMLFile.FileName = txtTAN.Text & lblFY.Text.Replace("-", "") & "15H" & cboQuarter.Text

        If sfdSaveXMLFile.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ''NSDL TDS Schema is saving with UTF-8 Without BOM, we are getting error with 65279 code while passing so added below code 

        Dim xmlWrite As XmlTextWriter
        ' filePath is form-level and is reused below to read the XML back for zipping.
        filePath = sfdSaveXMLFile.FileName
        Dim XMLSavingPath As String = sfdSaveXMLFile.FileName

        xmlWrite = New XmlTextWriter(sfdSaveXMLFile.FileName, New System.Text.UTF8Encoding(False))
        xmlWrite.Formatting = Formatting.Indented

        xmlWrite.WriteStartDocument()
        xmlWrite.WriteStartElement("ns2:FORM15H")
        xmlWrite.WriteAttributeString("xmlns", "http://incometaxindiaefiling.gov.in/common")
        xmlWrite.WriteAttributeString("xmlns:ns2", "http://incometaxindiaefiling.gov.in/FORM15H")

        ' FormCreationInfo wraps CreationInfo and Form_Details; the WriteEndElement after
        ' Form_Details closes FormCreationInfo.
        xmlWrite.WriteStartElement("ns2:FormCreationInfo")
        xmlWrite.WriteStartElement("CreationInfo")
        xmlWrite.WriteElementString("SWVersionNo", Application.ProductVersion.ToString)
        xmlWrite.WriteElementString("SWCreatedBy", "GalreRen")
        xmlWrite.WriteElementString("XMLCreatedBy", "GalreRen e-TDS")
        xmlWrite.WriteElementString("XMLCreationDate", Format(Now, "yyyy-MM-dd"))
        xmlWrite.WriteEndElement()

        xmlWrite.WriteStartElement("Form_Details")
        xmlWrite.WriteElementString("FormName", "FORM15H")
        ' AssessmentYear takes the last four characters of lblFY and FinancialYr the first four,
        ' so "2023-2024" gives 2024 and 2023.
        xmlWrite.WriteElementString("AssessmentYear", Microsoft.VisualBasic.Right(lblFY.Text, 4))
        xmlWrite.WriteElementString("SchemaVer", "V1.0")
        xmlWrite.WriteElementString("FormVer", "1.0")
        xmlWrite.WriteEndElement()

        xmlWrite.WriteEndElement()


        xmlWrite.WriteStartElement("ns2:Form15HDtls")
        xmlWrite.WriteElementString("ns2:TAN", txtTAN.Text)
        xmlWrite.WriteElementString("ns2:Quarter", cboQuarter.Text)
        xmlWrite.WriteElementString("ns2:FinancialYr", Microsoft.VisualBasic.Left(lblFY.Text, 4))
        ' FilingType is fixed to "C", and the acknowledgement number entered for the original
        ' statement is written alongside it.
        xmlWrite.WriteElementString("ns2:FilingType", "C")
        xmlWrite.WriteElementString("ns2:AcknowledgeNumber", txtAckNo.Text)
        xmlWrite.WriteStartElement("ns2:Part1Dtls")

        For i As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
            ' Only rows with text in column 0 are exported; its first character later becomes
            ' RecordType.
            If sprBasicDetails_Sheet1.Cells(i, 0).Text.Trim <> "" Then
                xmlWrite.WriteStartElement("ns2:Part1")

                xmlWrite.WriteStartElement("ns2:Basicdtls")

                xmlWrite.WriteElementString("ns2:AssesseeName", (sprBasicDetails_Sheet1.Cells(i, 3).Text.Trim()))
                xmlWrite.WriteElementString("ns2:AssesseePAN", (sprBasicDetails_Sheet1.Cells(i, 4).Text.Trim()))
                ' Dates that do not parse are written as empty elements rather than omitted.
                If IsDate((sprBasicDetails_Sheet1.Cells(i, 5).Text)) Then
                    xmlWrite.WriteElementString("ns2:AssesseeDOB", (CDate(sprBasicDetails_Sheet1.Cells(i, 5).Text.Trim()).ToString("yyyy-MM-dd")))
                Else
                    xmlWrite.WriteElementString("ns2:AssesseeDOB", "")
                End If
                xmlWrite.WriteElementString("ns2:PreviousYr", (Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(i, 6).Text.Trim(), 4)))
                xmlWrite.WriteElementString("ns2:FlatDoorNo", (sprBasicDetails_Sheet1.Cells(i, 7).Text.Trim()))
                ' PremisesName is read from column 9 and RoadOrStreet from column 8.
                If sprBasicDetails_Sheet1.Cells(i, 9).Text <> "" Then
                    xmlWrite.WriteElementString("ns2:PremisesName", (sprBasicDetails_Sheet1.Cells(i, 9).Text.Trim()))
                Else
                    xmlWrite.WriteElementString("ns2:PremisesName", "")
                End If
                If sprBasicDetails_Sheet1.Cells(i, 8).Text <> "" Then
                    xmlWrite.WriteElementString("ns2:RoadOrStreet", (sprBasicDetails_Sheet1.Cells(i, 8).Text.Trim()))
                Else
                    xmlWrite.WriteElementString("ns2:RoadOrStreet", "")
                End If


                xmlWrite.WriteElementString("ns2:LocalityOrArea", (sprBasicDetails_Sheet1.Cells(i, 10).Text.Trim()))
                xmlWrite.WriteElementString("ns2:CityOrTownOrDistrict", (sprBasicDetails_Sheet1.Cells(i, 11).Text.Trim()))
                ' The state name shown in the grid is converted to a code through StateNameToCode.
                xmlWrite.WriteElementString("ns2:StateCode", (StateNameToCode(sprBasicDetails_Sheet1.Cells(i, 12).Text)))
                xmlWrite.WriteElementString("ns2:PinCode", sprBasicDetails_Sheet1.Cells(i, 13).Text.Trim())
                xmlWrite.WriteElementString("ns2:EmailAddress", (sprBasicDetails_Sheet1.Cells(i, 14).Text.Trim()))
                ' STD code and phone number are omitted when blank, but the mobile number is
                ' always written, and Val of blank text gives 0.
                If sprBasicDetails_Sheet1.Cells(i, 15).Text <> "" Then
                    xmlWrite.WriteElementString("ns2:STDcode", Val(sprBasicDetails_Sheet1.Cells(i, 15).Text.Trim()))
                End If
                If sprBasicDetails_Sheet1.Cells(i, 16).Text <> "" Then
                    xmlWrite.WriteElementString("ns2:PhoneNo", Val(sprBasicDetails_Sheet1.Cells(i, 16).Text.Trim()))
                End If
                xmlWrite.WriteElementString("ns2:MobileNo", Val(sprBasicDetails_Sheet1.Cells(i, 17).Text.Trim()))
                ' Only the exact text "Yes" produces Y; any other value, including blank, produces
                ' N.
                If sprBasicDetails_Sheet1.Cells(i, 18).Text = "Yes" Then
                    xmlWrite.WriteElementString("ns2:TaxAssessedFlag", "Y")
                Else
                    xmlWrite.WriteElementString("ns2:TaxAssessedFlag", "N")
                End If
                ' LatestAsstYr is omitted when blank; otherwise only its first four characters are
                ' kept.
                If sprBasicDetails_Sheet1.Cells(i, 19).Text <> "" Then
                    xmlWrite.WriteElementString("ns2:LatestAsstYr", Microsoft.VisualBasic.Left(sprBasicDetails_Sheet1.Cells(i, 19).Text.Trim(), 4))
                End If
                ' Amounts pass through Val, so non-numeric text becomes 0.
                xmlWrite.WriteElementString("ns2:EstimatedInc", Val(sprBasicDetails_Sheet1.Cells(i, 20).Value))
                xmlWrite.WriteElementString("ns2:EstimatedTotalIncPrvYr", Val(sprBasicDetails_Sheet1.Cells(i, 21).Value))
                xmlWrite.WriteElementString("ns2:TotalNoOfForm15H", (Val(sprBasicDetails_Sheet1.Cells(i, 22).Value)))
                xmlWrite.WriteElementString("ns2:AggregateAmtForm15H", Val(sprBasicDetails_Sheet1.Cells(i, 23).Value))
                ' Column 2 is both this element's value and the key used below to pick this row's
                ' income rows.
                xmlWrite.WriteElementString("ns2:UniqueIdNumber", sprBasicDetails_Sheet1.Cells(i, 2).Text.Trim)
                If IsDate((sprBasicDetails_Sheet1.Cells(i, 24).Text)) Then
                    xmlWrite.WriteElementString("ns2:DeclarationDate", (CDate(sprBasicDetails_Sheet1.Cells(i, 24).Text).ToString("yyyy-MM-dd")))
                Else
                    xmlWrite.WriteElementString("ns2:DeclarationDate", "")
                End If
                xmlWrite.WriteElementString("ns2:AmtOfIncPaid", Val(sprBasicDetails_Sheet1.Cells(i, 25).Value))

                If IsDate((sprBasicDetails_Sheet1.Cells(i, 26).Text)) Then
                    xmlWrite.WriteElementString("ns2:DateIncPaid", (CDate(sprBasicDetails_Sheet1.Cells(i, 26).Text).ToString("yyyy-MM-dd")))
                Else
                    xmlWrite.WriteElementString("ns2:DateIncPaid", "")
                End If
                xmlWrite.WriteElementString("ns2:RecordType", Microsoft.VisualBasic.Left((sprBasicDetails_Sheet1.Cells(i, 0).Text), 1))

                xmlWrite.WriteEndElement()
                ''Income Detail
                xmlWrite.WriteStartElement("ns2:IncomeDtls")
                ' Every income row is scanned for each basic row. SrlNo is the income grid
                ' position plus one, not a count within this assessee, so matches at rows 0 and 3
                ' are numbered 1 and 4.
                For J As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1

                    If sprIncomeDetails_Sheet1.Cells(J, 1).Text = sprBasicDetails_Sheet1.Cells(i, 2).Text Then

                        xmlWrite.WriteStartElement("ns2:IncomeDtl")
                        xmlWrite.WriteElementString("ns2:SrlNo", (J + 1).ToString())
                        xmlWrite.WriteElementString("ns2:IdenficationNum", (sprIncomeDetails_Sheet1.Cells(J, 3).Text.Trim()))
                        xmlWrite.WriteElementString("ns2:NatureOfInc", (sprIncomeDetails_Sheet1.Cells(J, 5).Text.Trim()))
                        If sprIncomeDetails_Sheet1.Cells(J, 4).Text <> "" Then
                            ' Only the text before the first hyphen is kept, so "X-Y" writes "X".
                            Dim strArrSection = Split(sprIncomeDetails_Sheet1.Cells(J, 4).Text, "-")
                            xmlWrite.WriteElementString("ns2:DeductSection", (strArrSection(0).ToString))
                        Else
                            xmlWrite.WriteElementString("ns2:DeductSection", "")
                        End If
                        xmlWrite.WriteElementString("ns2:AmtOfInc", Val(sprIncomeDetails_Sheet1.Cells(J, 6).Value))
                        xmlWrite.WriteEndElement()
                    End If
                Next
                ' These two end calls close IncomeDtls and then Part1.
                xmlWrite.WriteEndElement()
                xmlWrite.WriteEndElement()
            End If
        Next
        ' These two end calls close Part1Dtls and Form15HDtls; WriteEndDocument then closes the
        ' root element.
        xmlWrite.WriteEndElement()
        xmlWrite.WriteEndElement()

        xmlWrite.WriteEndDocument()

        xmlWrite.Close()

        ' The check runs with argument 1 after the writer is closed; the flag read further down
        ' decides whether ValidateXML runs.
        CheckXMLFileForValidation(1)

        Dim fil As New System.IO.FileInfo(filePath)
        ' The buffer is sized from the file length, and a single Read fills it; only the count
        ' returned by Read is written to the zip entry.
        Dim buff(fil.Length) As Byte
        Dim ioStream As System.IO.FileStream
        ' The zip path is the XML path with only the extension changed to ".zip".
        Dim strZipPath As String = IO.Path.ChangeExtension(filePath, "zip")

        ioStream = New System.IO.FileStream(filePath, IO.FileMode.Open, IO.FileAccess.Read)
        ' Any existing zip at that path is deleted before a new one is created.
        If System.IO.File.Exists(strZipPath) Then System.IO.File.Delete(strZipPath)

        Dim OutFile As New System.IO.FileStream(strZipPath, IO.FileMode.Create, IO.FileAccess.Write)
        Dim outStream As New ZipOutputStream(OutFile)
        ' The entry is named with the XML file name only, without its directory.
        Dim zipEntry As New ZipEntry(IO.Path.GetFileName(filePath))
        outStream.PutNextEntry(zipEntry)
        Dim length As Integer = ioStream.Read(buff, 0, buff.Length)
        outStream.Write(buff, 0, length)
        ' The zip stream is closed before its underlying file stream, and the XML reader is closed
        ' last.
        outStream.Close()
        OutFile.Close()

        ioStream.Close()

        If blnCheckXMLFileForValidation = True Then
            ValidateXML(XMLSavingPath)
        End If

        ' Signing is optional and works on the zip file, using the upper-cased, trimmed TAN and
        ' txtPRPAN.
        If MsgBox("Do you want to generate Signature File for uploading statement? (If yes make sure DSC USB Token is connected and Token Drivers are installed properly)", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Generate Signature File") = MsgBoxResult.Yes Then
            lblStatus.Text = "Generating Signature File..."
            Call TDSSDModule.GenerateSignatureFile(strZipPath, txtTAN.Text.ToUpper.Trim, txtPRPAN.Text)
            lblStatus.Text = ""
        End If

L0:
        Exit Sub
L1:
        ' Errors anywhere in generation, zipping or signing report Err.Description and leave
        ' through L0.
        MsgBox("Error at FrmForm15HSupplement : GenerateXMLRevised " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
