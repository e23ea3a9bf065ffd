' Loads, edits, exports as XML and imports back a Form 15CC return for the current assessee,
' financial year and quarter. Header fields come from TDS_Form15CC and remitter rows from
' TDS_Form15CCDetails. Changing the quarter clears the form and reloads the header fields first,
' then the grid. btnGenerateXML_Click writes the text boxes and the grid rows as FORM15CC XML, and
' ImportFromXML reads a file of that shape back into the same controls. The grid sprChallan_Sheet1
' is shared by loading, typing, export and import, and its columns 0 to 9 hold remitter name, PAN
' option, remitter PAN, remittee name, remittee PAN, amount, date, country, purpose and
' acknowledgement number.
Imports System.IO
Imports System.Data.OleDb
Imports System.Xml
Imports System.Text
Imports ObtaNex.Connect
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmForm15CC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the grid with every TDS_Form15CCDetails row for this assessee, year and quarter, one
    ''' grid row per database row. It uses the same column order that btnGenerateXML_Click reads.
    ''' Any error stops filling and shows a message, and rows already written stay in the grid.
    ''' </summary>
    Public Sub LoadForm26QDDetails()
        On Error GoTo err_Renamed

        Call CheckDatabaseConnection()
        Dim dt As New DataTable
        Dim i As Integer
        Dim dr As DataRow

        ' Clears the data in every row first, so rows from an earlier quarter don't stay below a
        ' shorter new result.
        sprChallan_Sheet1.ClearRange(0, 0, sprChallan_Sheet1.RowCount, sprChallan_Sheet1.ColumnCount, True)

        Dim SqlString As String = ""
        ' Quotes in the year and quarter text are doubled so they can't end the SQL literal.
        ' AssesseeNo is numeric and is not quoted.
        SqlString = "Select * From TDS_Form15CCDetails Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString() & " And FY ='" & lblFY.Text.Replace("'", "''") & "' " _
                            & "And Quarter='" & cboQuarter.Text.Replace("'", "''") & "' "

        dt = GetTable(SqlString)

        If dt.Rows.Count > 0 Then

            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                ' The grid grows one row at a time as needed. For example, with RowCount 5 and 7
                ' result rows, i = 5 makes it 6 and i = 6 makes it 7.
                If i >= sprChallan_Sheet1.RowCount Then sprChallan_Sheet1.RowCount += 1
                ' A DBNull column becomes an empty cell, so a null never reaches the Text
                ' property.
                sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dr.Item("RemitterName")), "", dr.Item("RemitterName"))
                sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr.Item("PanOption")), "", dr.Item("PanOption"))
                sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr.Item("RemitterPAN")), "", dr.Item("RemitterPAN"))
                sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr.Item("RemitteeName")), "", dr.Item("RemitteeName"))
                sprChallan_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dr.Item("RemitteePAN")), "", dr.Item("RemitteePAN"))
                sprChallan_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dr.Item("Amount")), "", dr.Item("Amount"))
                sprChallan_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(dr.Item("Date")), "", dr.Item("Date"))
                sprChallan_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(dr.Item("Country")), "", dr.Item("Country"))
                sprChallan_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(dr.Item("Purpose")), "", dr.Item("Purpose"))
                sprChallan_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(dr.Item("AckNo")), "", dr.Item("AckNo"))

            Next

        End If
        ' Needed so the success path does not fall into the error handler below.
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm26QB: LoadForm26QBDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Copies the first matching TDS_Form15CC row into the header text boxes and combos. When no
    ''' row matches, nothing is changed, which is why the quarter handler clears the fields before
    ''' calling this.
    ''' </summary>
    Public Sub LoadForm15CC()
        Dim TempTable As New DataTable
        Dim SQLStatement As String
        Dim tRow As DataRow
        Call CheckDatabaseConnection()
        ' Same assessee, year and quarter filter as the detail query, with quotes doubled the same
        ' way.
        SQLStatement = "Select * From TDS_Form15CC Where AssesseeNo = " & GalreRen_TDS.lnAssesseeNo.ToString() & " And FY = '" & lblFY.Text.Replace("'", "''") & "' And Quarter ='" & cboQuarter.Text.Replace("'", "''") & "'"
        TempTable = GetTable(SQLStatement)
        If TempTable.Rows.Count > 0 Then
            ' Only the first matching row is used. A DBNull column shows as an empty field.
            txtEmployerName.Text = TempTable.Rows(0).Item("dealerName") & ""
            txtPAN.Text = TempTable.Rows(0).Item("PAN") & ""
            txtflat.Text = TempTable.Rows(0).Item("Flat") & ""
            txtPremise.Text = TempTable.Rows(0).Item("Premise") & ""
            txtRoad.Text = TempTable.Rows(0).Item("Road") & ""
            txtArea.Text = TempTable.Rows(0).Item("Area") & ""
            txtCity.Text = TempTable.Rows(0).Item("Town") & ""
            cboState.Text = TempTable.Rows(0).Item("State") & ""
            cboCountry.Text = TempTable.Rows(0).Item("Country") & ""
            txtpin.Text = TempTable.Rows(0).Item("Pincode") & ""
            txtVerifiedName.Text = TempTable.Rows(0).Item("VName") & ""
            txtVerificationPAN.Text = TempTable.Rows(0).Item("VPAN") & ""
            txtFatherinfo.Text = TempTable.Rows(0).Item("VfaterInfo") & ""
            txtDeclarationName.Text = TempTable.Rows(0).Item("DName") & ""
            txtDesignation.Text = TempTable.Rows(0).Item("Designation") & ""
            txtPlace.Text = TempTable.Rows(0).Item("Place") & ""
            ' The date is kept as the database text. Export later parses it with CDate, so it must
            ' be a form the current culture reads as a date.
            txtDate.Text = TempTable.Rows(0).Item("Date") & ""
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Call Me.Close()
    End Sub
    ''' <summary>
    ''' Asks for a file name and writes the header fields and grid rows as FORM15CC XML. Any error
    ''' closes the writer and shows a message. Whatever was written before the error stays in the
    ''' file.
    ''' </summary>
    Private Sub btnGenerateXML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGenerateXML.Click

        On Error GoTo err_Renamed

        Dim aXMLFile As String = ""
        Dim writer_Renamed As XmlTextWriter = Nothing
        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim pversion As String
        pversion = Application.ProductVersion.ToString()
        SaveFileDialog1.Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 0
        ' The default name joins PAN, year without hyphens, "15CC" and quarter. For example, year
        ' "2023-24" and quarter text "Q1" give a name ending in "20232415CCQ1".
        SaveFileDialog1.FileName = txtPAN.Text & lblFY.Text.Replace("-", "") & "15CC" & cboQuarter.Text
        ' Cancel returns before any file is created.
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Dim strFileName As String = SaveFileDialog1.FileName
            ' UTF8Encoding(False) writes UTF-8 without a byte order mark. The file is created or
            ' overwritten here, before any field is checked.
            writer_Renamed = New XmlTextWriter(SaveFileDialog1.FileName, New System.Text.UTF8Encoding(False))

            Dim state As String
            Dim lCountry As String
            Dim lYr As String
            Dim AssYr As String

            ' Takes the text before the first hyphen of the state and country entries. Text with
            ' no hyphen is used whole.
            state = Split(cboState.Text, "-")(0)
            lCountry = Split(cboCountry.Text, "-")(0)
            ' lYr is the start year, used for both FinancialYr and AssessmentYear.
            lYr = Split(lblFY.Text, "-")(0)
            ' Worked example: a label of "2023-24" gives FinancialYr "2023" and AssessmentYear
            ' "2024".
            AssYr = Val(lYr) + 1


            aXMLFile = SaveFileDialog1.FileName

            writer_Renamed.Formatting = Formatting.Indented
            writer_Renamed.WriteStartDocument()

            ' The prefixes p and F15CC used in every element name are declared as xmlns attributes
            ' on this root element.
            writer_Renamed.WriteStartElement("F15CC:FORM15CC")     'Start

            writer_Renamed.WriteAttributeString("xmlns:p", "http://incometaxindiaefiling.gov.in/common")
            writer_Renamed.WriteAttributeString("xmlns:F15CC", "http://incometaxindiaefiling.gov.in/FORM15CC")

            writer_Renamed.WriteStartElement("F15CC:FormCreationInfo")     'Start
            writer_Renamed.WriteStartElement("p:CreationInfo")     'Start
            writer_Renamed.WriteElementString("p:SWVersionNo", Application.ProductVersion.ToString())
            writer_Renamed.WriteElementString("p:SWCreatedBy", "GalreRen")
            writer_Renamed.WriteElementString("p:XMLCreatedBy", "GalreRen e-TDS")
            ' The creation date is always today, in yyyy-MM-dd form.
            writer_Renamed.WriteElementString("p:XMLCreationDate", DateTime.Today.ToString("yyyy-MM-dd"))
            writer_Renamed.WriteEndElement() 'End header
            writer_Renamed.WriteStartElement("p:Form_Details")     'Start
            writer_Renamed.WriteElementString("p:FormName", "FORM15CC")
            writer_Renamed.WriteElementString("p:AssessmentYear", AssYr)
            writer_Renamed.WriteElementString("p:SchemaVer", "V1.2")
            writer_Renamed.WriteElementString("p:FormVer", "1.0")
            writer_Renamed.WriteEndElement() 'End Form_Details
            writer_Renamed.WriteEndElement() 'End FormCreationInfo

            writer_Renamed.WriteStartElement("F15CC:Form15CCDtls") 'Start
            writer_Renamed.WriteElementString("F15CC:Quarter", cboQuarter.Text)

            writer_Renamed.WriteElementString("F15CC:FinancialYr", lYr)
            ' "Original" becomes "O" and any other return type becomes "C".
            writer_Renamed.WriteElementString("F15CC:FilingType", IIf(cboReturnType.Text = "Original", "O", "C"))
            writer_Renamed.WriteElementString("F15CC:AuthDealerName", txtEmployerName.Text)
            writer_Renamed.WriteElementString("F15CC:AuthDealerPAN", txtPAN.Text)
            writer_Renamed.WriteElementString("F15CC:FlatDoorNo", txtflat.Text)
            writer_Renamed.WriteElementString("F15CC:PremisesName", txtPremise.Text)
            writer_Renamed.WriteElementString("F15CC:RoadOrStreet", txtRoad.Text)
            writer_Renamed.WriteElementString("F15CC:LocalityOrArea", txtArea.Text)
            writer_Renamed.WriteElementString("F15CC:CityOrTownOrDistrict", txtCity.Text)
            writer_Renamed.WriteElementString("F15CC:StateCode", state)
            writer_Renamed.WriteElementString("F15CC:CountryCode", lCountry)
            writer_Renamed.WriteElementString("F15CC:PinCode", txtpin.Text)
            writer_Renamed.WriteStartElement("F15CC:RemitterDtls") 'Start

            ' Rows 0 to NonEmptyRowCount - 1 are written, and each grid row becomes one
            ' RemitterDtl element.
            For IntCount As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                Dim Code As String
                ' The country code is the text after the first hyphen in column 7. A cell with no
                ' hyphen raises an index error, which jumps to the handler and ends the file at
                ' this row.
                Code = Split(sprChallan_Sheet1.Cells(IntCount, 7).Text, "-")(1)
                writer_Renamed.WriteStartElement("F15CC:RemitterDtl")
                writer_Renamed.WriteElementString("F15CC:RemitterName", sprChallan_Sheet1.Cells(IntCount, 0).Text)
                writer_Renamed.WriteElementString("F15CC:PANTANFlag", sprChallan_Sheet1.Cells(IntCount, 1).Text)
                writer_Renamed.WriteElementString("F15CC:RemitterPAN", sprChallan_Sheet1.Cells(IntCount, 2).Text)
                writer_Renamed.WriteElementString("F15CC:RemitteeName", sprChallan_Sheet1.Cells(IntCount, 3).Text)
                writer_Renamed.WriteElementString("F15CC:RemitteePAN", sprChallan_Sheet1.Cells(IntCount, 4).Text)
                writer_Renamed.WriteElementString("F15CC:RemittanceAmount", sprChallan_Sheet1.Cells(IntCount, 5).Text)
                ' CDate reads the grid text by current culture settings before it is rewritten as
                ' yyyy-MM-dd. Text it can't read ends the export through the handler.
                writer_Renamed.WriteElementString("F15CC:RemittanceDate", Format(CDate(sprChallan_Sheet1.Cells(IntCount, 6).Text), "yyyy-MM-dd"))
                writer_Renamed.WriteElementString("F15CC:CountryCode", Code)
                ' The purpose code is the text before the first hyphen in column 8.
                writer_Renamed.WriteElementString("F15CC:RBIPurposeCode", Split(sprChallan_Sheet1.Cells(IntCount, 8).Text, "-")(0))
                writer_Renamed.WriteElementString("F15CC:AckNo", sprChallan_Sheet1.Cells(IntCount, 9).Text)
                writer_Renamed.WriteEndElement() 'End RemitterDtl
            Next

            writer_Renamed.WriteEndElement() 'End RemitterDtls
            writer_Renamed.WriteElementString("F15CC:VerName", txtVerifiedName.Text)
            writer_Renamed.WriteElementString("F15CC:VerPAN", txtVerificationPAN.Text)
            writer_Renamed.WriteElementString("F15CC:VerFatherName", txtFatherinfo.Text)
            writer_Renamed.WriteElementString("F15CC:VerPlace", txtPlace.Text)
            ' An empty or unreadable declaration date fails CDate and ends the export through the
            ' handler, after all remitter rows have been written.
            writer_Renamed.WriteElementString("F15CC:VerDate", Format(CDate(txtDate.Text), "yyyy-MM-dd"))
            writer_Renamed.WriteElementString("F15CC:VerDesignation", txtDesignation.Text)
            writer_Renamed.WriteEndElement() 'End Form15CCDtls
            ' Closes the root FORM15CC element.
            writer_Renamed.WriteEndElement() 'End
            writer_Renamed.WriteEndDocument()
            ' Close flushes the writer and releases the file.
            writer_Renamed.Close()
        End If
        Exit Sub

err_Renamed:
        ' Closes the file so it stays usable even when an error stops the export partway.
        If Not writer_Renamed Is Nothing Then writer_Renamed.Close()
        MsgBox("Error at FrmForm15GSupplement : GenerateRevisedXML: " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Exit Sub
        Resume Next
    End Sub
    ''' <summary>
    ''' Fields are cleared before loading because LoadForm15CC only sets fields when a row exists.
    ''' Without the clear, an empty quarter would still show the previous quarter's data. The table
    ''' checks run before either load reads those tables.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboQuarter.SelectedIndexChanged
        Call clearefield()
        Call checkForm15CCTable()
        Call checkForm15CCDetailsTable()
        Call LoadForm15CC()
        Call LoadForm26QDDetails()
    End Sub
    ''' <summary>
    ''' Blanks the grid and every header field except quarter, year and return type, which select or
    ''' describe what is loaded.
    ''' </summary>
    Sub clearefield()
        sprChallan_Sheet1.ClearRange(0, 0, sprChallan_Sheet1.RowCount, sprChallan_Sheet1.ColumnCount, True)
        ' SelectedIndex -1 leaves both combos with no selection.
        cboState.SelectedIndex = -1
        cboCountry.SelectedIndex = -1
        txtEmployerName.Text = ""
        txtPAN.Text = ""
        txtVerifiedName.Text = ""
        txtVerificationPAN.Text = ""
        txtDate.Text = ""
        txtDesignation.Text = ""
        txtPlace.Text = ""
        txtFatherinfo.Text = ""
        txtflat.Text = ""
        txtPremise.Text = ""
        txtRoad.Text = ""
        txtArea.Text = ""
        txtCity.Text = ""
        txtpin.Text = ""
        txtDeclarationName.Text = ""
    End Sub
    ''' <summary>
    ''' Adds a row when the grid reports a forward advance, so the user can keep typing new remitter
    ''' rows.
    ''' </summary>
    Private Sub sprChallan_Advance(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        If e.AdvanceNext = True Then
            sprChallan_Sheet1.RowCount += 1
        End If
    End Sub
    Private Sub btnImportXML_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnImportXML.Click
        On Error GoTo err_Renamed
        ' The flag is set before the dialog opens and stays True even if the user cancels.
        blnImportxml = True
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.DefaultExt = ".xml"
        openFileDialog1.Filter = "XML File (*.xml)|*.xml"

        If openFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Call ImportFromXML(openFileDialog1.FileName)
        End If

        Exit Sub
err_Renamed:
        MsgBox("Error at FrmForm15CC : btnImportXML_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Reads a FORM15CC file into the form. Unprefixed names and names with the "F15CC:" prefix are
    ''' both matched. Because of On Error Resume Next, each failing statement is skipped and the
    ''' rest still run. A missing element or an unreadable date leaves that control as it was. A
    ''' file that fails to load leaves DocumentElement as Nothing and brings up the blank-file
    ''' message.
    ''' </summary>
    Public Sub ImportFromXML(ByVal FileName As String)

        On Error Resume Next
        Dim childnode As XmlElement
        Dim txnnode As XmlNode
        Dim chkr As String
        Dim cst As String
        Dim chkcld As String
        Dim stscd As String

        Dim cnt As Integer

        Dim oXmlDoc As New XmlDocument

        oXmlDoc.Load(FileName)

        If oXmlDoc.DocumentElement Is Nothing Then
            MsgBox("Blank or Invalid XML file, could not load the file", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' Only quarter, year, state, country and the grid are cleared here. The other text boxes
        ' keep their values unless the file supplies new ones.
        cboQuarter.Text = ""
        lblFY.Text = ""

        cboState.Text = ""
        cboCountry.Text = ""
        sprChallan_Sheet1.ClearRange(0, 0, sprChallan_Sheet1.RowCount, sprChallan_Sheet1.ColumnCount, True)

        ' Only direct children of the root are examined. Their own children are read only for
        ' Form15CCDtls.
        For cnt = 0 To oXmlDoc.DocumentElement.ChildNodes.Count - 1
            txnnode = oXmlDoc.DocumentElement.ChildNodes(cnt)
            If txnnode.Equals(Nothing) Then
                Exit Sub
            Else
                If txnnode.Name.StartsWith("F15CC:") Then
                    ' Drops the six characters of "F15CC:", so "F15CC:Quarter" becomes "Quarter".
                    ' Names with any other prefix keep it and match no case.
                    chkr = txnnode.Name.Substring(6, txnnode.Name.Length - 6)
                Else
                    chkr = txnnode.Name
                End If
                Select Case chkr
                    ' These two names are ignored. The exporter nests them inside
                    ' FormCreationInfo, which matches no case here, so header creation data is
                    ' never read.
                    Case "CreationInfo"
                    Case "Form_Details"
                    Case "Form15CCDtls"
                        If txnnode.HasChildNodes Then

                            For chkcnt = 0 To txnnode.ChildNodes.Count - 1
                                childnode = txnnode.ChildNodes(chkcnt)

                                If childnode.Name.StartsWith("F15CC:") Then
                                    cst = childnode.Name.Substring(6, childnode.Name.Length - 6)

                                Else
                                    cst = childnode.Name

                                End If

                                If Not childnode Is Nothing Then
                                    Select Case cst

                                        Case "Quarter"
                                            ' If this text matches a list item, the combo
                                            ' selection can change and raise
                                            ' cboQuarter_SelectedIndexChanged, which reloads from
                                            ' the database. Elements read after this point then
                                            ' overwrite those values.
                                            cboQuarter.Text = childnode.InnerText

                                        Case "FinancialYr"
                                            ' The label is rebuilt from the start year, so "2023"
                                            ' becomes "2023-2024", the form of the year list.
                                            lblFY.Text = childnode.InnerText & "-" & (Val(childnode.InnerText) + 1).ToString

                                        Case "FilingType"
                                            ' "O" shows as "Original" and any other code shows as
                                            ' "Revised".
                                            cboReturnType.Text = IIf(childnode.InnerText = "O", "Original", "Revised")

                                        Case "AuthDealerName"
                                            txtEmployerName.Text = childnode.InnerText

                                        Case "AuthDealerPAN"
                                            txtPAN.Text = childnode.InnerText

                                        Case "FlatDoorNo"
                                            txtflat.Text = childnode.InnerText

                                        Case "PremisesName"
                                            txtPremise.Text = childnode.InnerText

                                        Case "RoadOrStreet"
                                            txtRoad.Text = childnode.InnerText

                                        Case "LocalityOrArea"
                                            txtArea.Text = childnode.InnerText

                                        Case "CityOrTownOrDistrict"
                                            txtCity.Text = childnode.InnerText

                                        Case "StateCode"
                                            ' The file holds codes. returnStatecode and
                                            ' GetCountryName supply the combo text for them.
                                            cboState.Text = returnStatecode(childnode.InnerText)

                                        Case "CountryCode"
                                            cboCountry.Text = GetCountryName(childnode.InnerText)

                                        Case "PinCode"
                                            txtpin.Text = childnode.InnerText

                                        ' Each RemitterDtl child goes to the grid row equal to its
                                        ' position, Rcnt. A childless entry still uses up its
                                        ' index, so that row stays blank.
                                        Case "RemitterDtls"
                                            Dim Rkey As String
                                            Dim RinerVal As String
                                            If childnode.HasChildNodes Then

                                                For Rcnt = 0 To childnode.ChildNodes.Count - 1
                                                    Dim RChildnode As XmlElement
                                                    If Not childnode.ChildNodes(Rcnt) Is Nothing Then
                                                        If Not childnode.ChildNodes(Rcnt).HasChildNodes Then
                                                        Else
                                                            ' RChildnode is the RemitterDtl itself on every pass
                                                            ' of both inner loops. Its row is written once per
                                                            ' pair of its children, each time with the same
                                                            ' values, which still leaves one grid row per
                                                            ' RemitterDtl.
                                                            For Rinercnt = 0 To childnode.ChildNodes(Rcnt).ChildNodes.Count - 1
                                                                If Not childnode.ChildNodes(Rcnt).ChildNodes(Rinercnt) Is Nothing Then
                                                                    RChildnode = childnode.ChildNodes(Rcnt)

                                                                    If RChildnode.Name.StartsWith("F15CC:") Then
                                                                        Rkey = RChildnode.Name.Substring(6, RChildnode.Name.Length - 6)

                                                                    Else
                                                                        Rkey = RChildnode.Name

                                                                    End If



                                                                    If RChildnode.HasChildNodes Then

                                                                        For RchaildCnt = 0 To RChildnode.ChildNodes.Count - 1
                                                                            If Not RChildnode.ChildNodes(RchaildCnt) Is Nothing Then
                                                                                ' The grid always keeps a spare row after the one
                                                                                ' being filled. For example, with RowCount 1 and
                                                                                ' Rcnt 0, the test 0 >= 0 holds and RowCount becomes
                                                                                ' 2.
                                                                                If Not Rcnt >= sprChallan_Sheet1.RowCount - 1 Then
                                                                                Else
                                                                                    sprChallan_Sheet1.RowCount += 1
                                                                                End If

                                                                                ' The indexer looks up a child by its full name
                                                                                ' "F15CC:RemitterName". A file with another prefix
                                                                                ' finds nothing, the InnerText call fails and is
                                                                                ' skipped, and the cell keeps its earlier value.
                                                                                sprChallan_Sheet1.Cells(Rcnt, 0).Text = RChildnode("F15CC:RemitterName").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 1).Text = RChildnode("F15CC:PANTANFlag").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 2).Text = RChildnode("F15CC:RemitterPAN").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 3).Text = RChildnode("F15CC:RemitteeName").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 4).Text = RChildnode("F15CC:RemitteePAN").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 5).Text = RChildnode("F15CC:RemittanceAmount").InnerText
                                                                                ' The grid shows remittance dates as dd-MM-yyyy, not
                                                                                ' as the file's yyyy-MM-dd.
                                                                                sprChallan_Sheet1.Cells(Rcnt, 6).Text = Format(CDate(RChildnode("F15CC:RemittanceDate").InnerText), "dd-MM-yyyy")
                                                                                ' Columns 7 and 8 get the bare codes from the file
                                                                                ' through Value. Export expects column 7 to contain
                                                                                ' a hyphen.
                                                                                sprChallan_Sheet1.Cells(Rcnt, 7).Value = RChildnode("F15CC:CountryCode").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 8).Value = RChildnode("F15CC:RBIPurposeCode").InnerText
                                                                                sprChallan_Sheet1.Cells(Rcnt, 9).Text = RChildnode("F15CC:AckNo").InnerText
                                                                            End If


                                                                        Next
                                                                    End If

                                                                End If
                                                            Next
                                                        End If


                                                    End If

                                                Next

                                            End If


                                        ' The export has no separate declaration name, so the
                                        ' verifier name also fills the declaration field.
                                        Case "VerName"
                                            txtVerifiedName.Text = childnode.InnerText
                                            txtDeclarationName.Text = childnode.InnerText
                                        Case "VerPAN"
                                            txtVerificationPAN.Text = childnode.InnerText

                                        Case "VerFatherName"
                                            txtFatherinfo.Text = childnode.InnerText

                                        Case "VerPlace"
                                            txtPlace.Text = childnode.InnerText

                                        Case "VerDate"
                                            ' The declaration date is shown as dd/MM/yyyy and is
                                            ' parsed again by CDate on export.
                                            txtDate.Text = Format(CDate(childnode.InnerText), "dd/MM/yyyy")

                                        Case "VerDesignation"
                                            txtDesignation.Text = childnode.InnerText

                                    End Select
                                End If
                            Next
                        End If

                End Select
            End If

        Next cnt
    End Sub

End Class
