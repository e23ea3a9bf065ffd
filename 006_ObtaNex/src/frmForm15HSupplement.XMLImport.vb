' Reads a Form15H XML file into this form. Header values fill the TAN, quarter, acknowledgement,
' year and return-type controls. Each deductee's basic details fill one row of the basic-details
' sheet, and each income record fills the next free row of the income-details sheet. ImportFromXML
' clears the controls and both sheets first, then walks the tree Form15HDtls > Part1Dtls > item >
' Basicdtls/IncomeDtls. Within each item, Basicdtls must come before IncomeDtls, because the
' income rows take their UIN from a local variable that Basicdtls sets and look up the deductee
' name in rows already written. Runtime errors are suppressed throughout, so a failing statement
' is skipped and the import carries on.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Xml
Imports System.IO
Imports FarPoint.Win.Spread.CellType.TextCellType
Imports FarPoint.Win.Spread
Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the header controls and both grids from the XML at FileName, replacing whatever an
    ''' earlier import or edit left in them. Basic-details rows are indexed by the item's position
    ''' under Part1Dtls, while income rows use a running counter across all items, so a deductee
    ''' with three income records fills three consecutive income rows after those of earlier
    ''' deductees.
    ''' </summary>
    Private Sub ImportFromXML(ByVal FileName As String)
        Dim XMLNode As XmlNode
        Dim XMLChildNode As XmlElement
        Dim strNodeName As String = ""
        Dim strChildNodeName As String = ""
        Dim strGrandChildNodeName As String = ""
        ' Holds the UniqueIdNumber of the item being read so that item's IncomeDtls rows can be
        ' tagged with it; it is reset after each IncomeDtls block.
        Dim UIN As String = ""
        ' Next free row of the income sheet; it is never reset inside the method, so rows from
        ' successive items follow one another.
        Dim lngIncRow As Integer = 0

        ' Every runtime error from here on is ignored and execution resumes at the next statement,
        ' so a malformed value, a missing child node or a too-short string leaves the affected
        ' control or cell at its cleared value instead of stopping the import.
        On Error Resume Next
        Dim XMLDoc As New XmlDocument
        ' If the file is missing or not well-formed, Load fails silently because of the handler
        ' above and leaves DocumentElement empty, which the next check turns into a message.
        XMLDoc.Load(FileName)
        If XMLDoc.DocumentElement Is Nothing Then
            ' The method returns before anything is cleared, so the data already on screen stays
            ' as it was.
            MsgBox("Blank or Invalid XML file, could not load the file", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Header controls are blanked before reading so that elements absent from the file show
        ' empty instead of values from a previous import.
        cboQuarter.Text = ""
        txtAckNo.Text = ""
        lblFY.Text = ""
        cboReturnType.Text = ""
        txtTAN.Text = ""

        ' ClearRange with dataOnly True removes cell contents but keeps formatting and the current
        ' row count, so rows added by an earlier import remain as empty rows.
        sprBasicDetails_Sheet1.ClearRange(0, 0, sprBasicDetails_Sheet1.RowCount, sprBasicDetails_Sheet1.ColumnCount, True)
        sprIncomeDetails_Sheet1.ClearRange(0, 0, sprIncomeDetails_Sheet1.RowCount, sprIncomeDetails_Sheet1.ColumnCount, True)

        ' Only direct children of the root are inspected; CreationInfo and Form_Details are
        ' recognised but skipped, and only Form15HDtls contributes data.
        For lngNodeCount As Integer = 0 To XMLDoc.DocumentElement.ChildNodes.Count - 1
            XMLNode = XMLDoc.DocumentElement.ChildNodes(lngNodeCount)
            If XMLNode.Equals(Nothing) Then Exit Sub
            ' Strips exactly the "ns2:" prefix, so "ns2:Form15HDtls" becomes "Form15HDtls"; a name
            ' with any other prefix keeps it and matches no branch.
            If XMLNode.Name.StartsWith("ns2:") = True Then
                strNodeName = XMLNode.Name.Substring(4, XMLNode.Name.Length - 4)
            Else
                strNodeName = XMLNode.Name
            End If

            If strNodeName = "CreationInfo" Then
            ElseIf strNodeName = "Form_Details" Then
            ElseIf strNodeName = "Form15HDtls" Then
                If XMLNode.HasChildNodes = True Then
                    For lngChildCount As Integer = 0 To XMLNode.ChildNodes.Count - 1
                        XMLChildNode = XMLNode.ChildNodes(lngChildCount)
                        If XMLChildNode.Name.StartsWith("ns2:") = True Then
                            strChildNodeName = XMLChildNode.Name.Substring(4, XMLChildNode.Name.Length - 4)
                        Else
                            strChildNodeName = XMLChildNode.Name
                        End If

                        If XMLChildNode IsNot Nothing Then
                            ' Header elements may appear in any order; each match overwrites its
                            ' control, so if an element repeats, the last occurrence wins.
                            If strChildNodeName = "TAN" Then
                                txtTAN.Text = XMLChildNode.InnerText
                            ElseIf strChildNodeName = "Quarter" Then
                                cboQuarter.Text = XMLChildNode.InnerText
                            ElseIf strChildNodeName = "AcknowledgeNumber" Then
                                txtAckNo.Text = XMLChildNode.InnerText
                            ElseIf strChildNodeName = "FinancialYr" Then
                                ' Shows the financial year as a full range: "2023" gives 2023 + 1
                                ' = 2024 and the label reads "2023-2024". A non-numeric year makes
                                ' CDbl raise, the statement is skipped and the label stays blank.
                                lblFY.Text = XMLChildNode.InnerText & "-" & (CDbl(XMLChildNode.InnerText) + 1).ToString
                            ElseIf strChildNodeName = "FilingType" Then
                                ' "O" selects the first return-type entry; any other value,
                                ' including an empty one, selects the second.
                                If XMLChildNode.InnerText = "O" Then
                                    cboReturnType.SelectedIndex = 0
                                Else
                                    cboReturnType.SelectedIndex = 1
                                End If
                            ElseIf strChildNodeName = "Part1Dtls" Then
                                ' Part1Dtls holds one child per deductee, and the loop index
                                ' lngGrandChildCount doubles as that deductee's row in the
                                ' basic-details sheet, so the third item lands in row 2.
                                If XMLChildNode.HasChildNodes = True Then
                                    Dim XMLGrandChildNode As XmlElement
                                    For lngGrandChildCount As Integer = 0 To XMLChildNode.ChildNodes.Count - 1
                                        If XMLChildNode.ChildNodes(lngGrandChildCount) IsNot Nothing Then
                                            If XMLChildNode.ChildNodes(lngGrandChildCount).HasChildNodes = True Then
                                                ' Each deductee item is read for a Basicdtls element
                                                ' and an IncomeDtls element; its other children are
                                                ' ignored.
                                                For lngGrandChildItemsCount As Integer = 0 To XMLChildNode.ChildNodes(lngGrandChildCount).ChildNodes.Count - 1
                                                    If XMLChildNode.ChildNodes(lngGrandChildCount).ChildNodes(lngGrandChildItemsCount) IsNot Nothing Then
                                                        XMLGrandChildNode = XMLChildNode.ChildNodes(lngGrandChildCount).ChildNodes(lngGrandChildItemsCount)
                                                        If XMLGrandChildNode.Name.StartsWith("ns2:") = True Then
                                                            ' Grandchild names are stripped the same way, so
                                                            ' Basicdtls and IncomeDtls match with or without the
                                                            ' ns2 prefix.
                                                            strGrandChildNodeName = XMLGrandChildNode.Name.Substring(4, XMLGrandChildNode.Name.Length - 4)
                                                        Else
                                                            strGrandChildNodeName = XMLGrandChildNode.Name
                                                        End If
                                                        If strGrandChildNodeName = "Basicdtls" Then
                                                            If XMLGrandChildNode.HasChildNodes = True Then
                                                                For lngChildNodeCount As Integer = 0 To XMLGrandChildNode.ChildNodes.Count - 1
                                                                    If XMLGrandChildNode.ChildNodes(lngChildNodeCount) IsNot Nothing Then
                                                                        ' Keeps at least one spare row below the row being
                                                                        ' written: with 5 rows and index 4, RowCount becomes
                                                                        ' 6. After that first growth the test is false, so
                                                                        ' the count rises by at most one per item.
                                                                        If lngGrandChildCount >= sprBasicDetails_Sheet1.RowCount - 1 Then
                                                                            sprBasicDetails_Sheet1.RowCount += 1
                                                                        End If
                                                                        ' Unlike the outer levels, the name is matched with
                                                                        ' its "ns2:" prefix intact, so unprefixed
                                                                        ' basic-detail elements are not copied.
                                                                        Select Case XMLGrandChildNode.ChildNodes(lngChildNodeCount).Name
                                                                            Case "ns2:RecordType"
                                                                                ' The element indexer returns the first child named
                                                                                ' "ns2:RecordType", not the node being iterated, so
                                                                                ' if a name repeats inside Basicdtls the first
                                                                                ' occurrence is written each time. Codes A, D and U
                                                                                ' become readable labels, and any other value blanks
                                                                                ' column 0.
                                                                                If XMLGrandChildNode("ns2:RecordType").InnerText = "A" Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 0).Text = "Addition"
                                                                                ElseIf XMLGrandChildNode("ns2:RecordType").InnerText = "D" Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 0).Text = "Deletion"
                                                                                ElseIf XMLGrandChildNode("ns2:RecordType").InnerText = "U" Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 0).Text = "Update"
                                                                                Else
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 0).Text = ""
                                                                                End If
                                                                            ' Name and PAN go in as plain text to columns 3 and
                                                                            ' 4; the address and contact cases below follow the
                                                                            ' same pattern with fixed column numbers.
                                                                            Case "ns2:AssesseeName"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 3).Text = XMLGrandChildNode("ns2:AssesseeName").InnerText
                                                                            Case "ns2:AssesseePAN"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 4).Text = XMLGrandChildNode("ns2:AssesseePAN").InnerText
                                                                            Case "ns2:AssesseeDOB"
                                                                                ' IsDate guards CDate, so an unparseable date leaves
                                                                                ' the cell blank. Both parse with the current
                                                                                ' culture, and the "/" in "dd/MM/yyyy" is the
                                                                                ' culture's date separator, so the displayed text
                                                                                ' depends on regional settings.
                                                                                If IsDate(XMLGrandChildNode("ns2:AssesseeDOB").InnerText) Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 5).Text = CDate(XMLGrandChildNode("ns2:AssesseeDOB").InnerText).ToString("dd/MM/yyyy")
                                                                                Else
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 5).Text = ""
                                                                                End If
                                                                            Case "ns2:PreviousYr"
                                                                                ' The previous year becomes a short range built from
                                                                                ' its last two digits: for "2023", Right gives "23",
                                                                                ' 23 + 1 = 24, and the cell reads "2023-24".
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 6).Text = XMLGrandChildNode("ns2:PreviousYr").InnerText & "-" & (CDbl(VB.Right(XMLGrandChildNode("ns2:PreviousYr").InnerText, 2)) + 1).ToString
                                                                            Case "ns2:FlatDoorNo"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 7).Text = XMLGrandChildNode("ns2:FlatDoorNo").InnerText
                                                                            Case "ns2:PremisesName"
                                                                                ' Premises name goes to column 9 and road to column
                                                                                ' 8, so the grid's column order differs from the
                                                                                ' element order in the file.
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 9).Text = XMLGrandChildNode("ns2:PremisesName").InnerText
                                                                            Case "ns2:RoadOrStreet"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 8).Text = XMLGrandChildNode("ns2:RoadOrStreet").InnerText
                                                                            Case "ns2:LocalityOrArea"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 10).Text = XMLGrandChildNode("ns2:LocalityOrArea").InnerText
                                                                            Case "ns2:CityOrTownOrDistrict"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 11).Text = XMLGrandChildNode("ns2:CityOrTownOrDistrict").InnerText
                                                                            Case "ns2:StateCode"
                                                                                ' The state code passes through
                                                                                ' TaxPro_TDS.DecodeState before display instead of
                                                                                ' being shown as it appears in the file.
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 12).Text = TaxPro_TDS.DecodeState(XMLGrandChildNode("ns2:StateCode").InnerText)
                                                                            Case "ns2:PinCode"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 13).Text = XMLGrandChildNode("ns2:PinCode").InnerText
                                                                            Case "ns2:EmailAddress"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 14).Text = XMLGrandChildNode("ns2:EmailAddress").InnerText
                                                                            Case "ns2:STDcode"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 15).Text = XMLGrandChildNode("ns2:STDcode").InnerText
                                                                            Case "ns2:PhoneNo"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 16).Text = XMLGrandChildNode("ns2:PhoneNo").InnerText
                                                                            Case "ns2:MobileNo"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 17).Text = XMLGrandChildNode("ns2:MobileNo").InnerText
                                                                            Case "ns2:TaxAssessedFlag"
                                                                                ' Only "Y" and "N" are translated; any other value
                                                                                ' leaves column 18 as cleared.
                                                                                If XMLGrandChildNode("ns2:TaxAssessedFlag").InnerText = "Y" Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 18).Text = "Yes"
                                                                                ElseIf XMLGrandChildNode("ns2:TaxAssessedFlag").InnerText = "N" Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 18).Text = "No"
                                                                                End If
                                                                            Case "ns2:LatestAsstYr"
                                                                                ' Uses the same short-range format as the previous
                                                                                ' year, so "2024" becomes "2024-25".
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 19).Text = XMLGrandChildNode("ns2:LatestAsstYr").InnerText & "-" & (CDbl(VB.Right(XMLGrandChildNode("ns2:LatestAsstYr").InnerText, 2)) + 1).ToString
                                                                            Case "ns2:EstimatedInc"
                                                                                ' Amounts and counts are stored as numbers through
                                                                                ' Val, which reads the leading numeric part:
                                                                                ' "15000.50" gives 15000.5, and an empty or
                                                                                ' non-numeric value gives 0.
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 20).Value = Val(XMLGrandChildNode("ns2:EstimatedInc").InnerText)
                                                                            Case "ns2:EstimatedTotalIncPrvYr"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 21).Value = Val(XMLGrandChildNode("ns2:EstimatedTotalIncPrvYr").InnerText)
                                                                            Case "ns2:TotalNoOfForm15H"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 22).Value = Val(XMLGrandChildNode("ns2:TotalNoOfForm15H").InnerText)
                                                                            Case "ns2:AggregateAmtForm15H"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 23).Value = Val(XMLGrandChildNode("ns2:AggregateAmtForm15H").InnerText)
                                                                            Case "ns2:UniqueIdNumber"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 2).Text = XMLGrandChildNode("ns2:UniqueIdNumber").InnerText
                                                                                ' Remembered for the IncomeDtls block of the same
                                                                                ' item, which tags its income rows with this value.
                                                                                UIN = XMLGrandChildNode("ns2:UniqueIdNumber").InnerText
                                                                                If Not UIN = "" Then
                                                                                    ' Column 1 gets the nine characters after the first,
                                                                                    ' read as a number: for "A123456789XYZ",
                                                                                    ' Substring(1, 9) is "123456789". A UIN shorter than
                                                                                    ' ten characters makes Substring raise, the
                                                                                    ' statement is skipped and column 1 stays blank.
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 1).Value = Val(UIN.Substring(1, 9))
                                                                                End If
                                                                            Case "ns2:DeclarationDate"
                                                                                ' Declaration and payment dates use the same
                                                                                ' guarded, culture-dependent parsing as the date of
                                                                                ' birth.
                                                                                If IsDate(XMLGrandChildNode("ns2:DeclarationDate").InnerText) Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 24).Text = CDate(XMLGrandChildNode("ns2:DeclarationDate").InnerText).ToString("dd/MM/yyyy")
                                                                                Else
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 24).Text = ""
                                                                                End If
                                                                            Case "ns2:AmtOfIncPaid"
                                                                                sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 25).Value = Val(XMLGrandChildNode("ns2:AmtOfIncPaid").InnerText)
                                                                            Case "ns2:DateIncPaid"
                                                                                If IsDate(XMLGrandChildNode("ns2:DateIncPaid").InnerText) Then
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 26).Text = CDate(XMLGrandChildNode("ns2:DateIncPaid").InnerText).ToString("dd/MM/yyyy")
                                                                                Else
                                                                                    sprBasicDetails_Sheet1.Cells(lngGrandChildCount, 26).Text = ""
                                                                                End If
                                                                        End Select
                                                                    End If
                                                                Next lngChildNodeCount
                                                            End If
                                                        ElseIf strGrandChildNodeName = "IncomeDtls" Then
                                                            ' PopulateUIN runs at the start of every IncomeDtls
                                                            ' block, after the same item's Basicdtls values are
                                                            ' already in the grid.
                                                            PopulateUIN()

                                                            If XMLGrandChildNode.HasChildNodes = True Then
                                                                Dim XMLChildNodeDtls As XmlElement

                                                                For lngChildNodeCount As Integer = 0 To XMLGrandChildNode.ChildNodes.Count - 1
                                                                    ' Each child of IncomeDtls is one income record and
                                                                    ' produces one income-sheet row.
                                                                    XMLChildNodeDtls = XMLGrandChildNode.ChildNodes(lngChildNodeCount)
                                                                    ' Applies the same spare-row rule as the basic
                                                                    ' sheet, but keyed on the running income-row
                                                                    ' counter.
                                                                    If lngIncRow >= sprIncomeDetails_Sheet1.RowCount - 1 Then
                                                                        sprIncomeDetails_Sheet1.RowCount += 1
                                                                    End If
                                                                    ' Column 1 takes the UIN from this item's Basicdtls;
                                                                    ' if the item had none, the variable is still empty
                                                                    ' from the reset below and the cell is blank.
                                                                    sprIncomeDetails_Sheet1.Cells(lngIncRow, 1).Text = UIN
                                                                    ' Copies the deductee name from the first of the
                                                                    ' first NonEmptyRowCount basic rows whose UIN
                                                                    ' column, trimmed, equals UIN. A duplicate UIN
                                                                    ' resolves to its first row, and no match leaves
                                                                    ' column 2 blank.
                                                                    For lngBasicDtls As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                                                                        If sprBasicDetails_Sheet1.Cells(lngBasicDtls, 2).Text.Trim = UIN Then
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 2).Text = sprBasicDetails_Sheet1.Cells(lngBasicDtls, 3).Text
                                                                            Exit For
                                                                        End If
                                                                    Next lngBasicDtls
                                                                    ' Record fields are read by position, not by name:
                                                                    ' child 1 goes to column 3, child 2 to column 5 and
                                                                    ' child 4 to column 6, while child 3 is the section
                                                                    ' code and child 0 isn't read. A record with fewer
                                                                    ' children raises on the missing index, and that
                                                                    ' cell is skipped.
                                                                    sprIncomeDetails_Sheet1.Cells(lngIncRow, 3).Text = XMLChildNodeDtls.ChildNodes(1).InnerText
                                                                    sprIncomeDetails_Sheet1.Cells(lngIncRow, 5).Text = XMLChildNodeDtls.ChildNodes(2).InnerText
                                                                    ' The section code is trimmed and expanded to its
                                                                    ' descriptive label; an unlisted code leaves column
                                                                    ' 4 blank.
                                                                    Select Case XMLChildNodeDtls.ChildNodes(3).InnerText.Trim
                                                                        Case "192A"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "192A-Payment of accumulated balance due to an employee"
                                                                        Case "193"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "193-Interest on securities"
                                                                        Case "194"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "194-Dividends"
                                                                        Case "194A"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "194A-Interest other than Interest on securities"
                                                                        Case "194DA"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "194DA-Payment in respect of life insurance policy"
                                                                        Case "194EE"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "194EE-Payments in respect of deposits under National Savings Scheme"
                                                                        Case "194K"
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = "194K-Income in respect of units"
                                                                        Case Else
                                                                            sprIncomeDetails_Sheet1.Cells(lngIncRow, 4).Text = ""
                                                                    End Select
                                                                    sprIncomeDetails_Sheet1.Cells(lngIncRow, 6).Text = XMLChildNodeDtls.ChildNodes(4).InnerText
                                                                    ' Advances to the next free income row; the counter
                                                                    ' carries over into later items.
                                                                    lngIncRow = lngIncRow + 1
                                                                Next lngChildNodeCount
                                                            End If
                                                            ' Cleared so that a later item without a
                                                            ' UniqueIdNumber cannot inherit this deductee's UIN.
                                                            UIN = ""
                                                        End If
                                                    End If
                                                Next lngGrandChildItemsCount
                                            End If
                                        End If
                                    Next lngGrandChildCount
                                End If
                            End If
                        End If
                    Next lngChildCount
                End If
            End If
        Next lngNodeCount

    End Sub
End Class
