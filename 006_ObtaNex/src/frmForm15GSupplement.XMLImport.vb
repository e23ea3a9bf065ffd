' Loads a Form 15G XML return into this form's header fields and two FarPoint grids. Both grids
' and the header fields are cleared first. The root is then walked down through Form15GDtls into
' each Part1Dtls record: header elements fill the text boxes and combos, each record's Basicdtls
' fills one row of the basic-details grid, and each IncomeDtls entry appends a row to the
' income-details grid. The UIN read from a record's Basicdtls is held in a local variable and
' carried into that record's IncomeDtls, so Basicdtls must come before IncomeDtls within a record.
' Runtime errors do not reach the caller because error handling resumes at the next statement.
Imports System.IO
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; its results show only in the form's controls. Contents are cleared at the
    ''' start, so a second import replaces the first one's values rather than merging with them.
    ''' </summary>
    Private Sub ImportFromXML(FileName As String)
        ' A runtime error abandons only the statement that raised it, and execution carries on.
        ' For example, a non-numeric year passed to CDbl or a too-short UIN passed to Substring
        ' leaves that control or cell as it was cleared, instead of stopping the import.
        On Error Resume Next

        Dim objXMLNode As XmlNode
        Dim objXMLChildNode As XmlElement
        ' sKey, sKey1 and sKey2 hold element names with any "ns2:" prefix removed, at the
        ' root-child, Form15GDtls-child and record-child levels in turn.
        Dim sKey As String = ""
        Dim sKey1 As String = ""
        Dim sKey2 As String = ""
        ' Carries the UIN from a record's Basicdtls into the IncomeDtls that follows it in the
        ' same record, and is emptied after each IncomeDtls block.
        Dim sUIN As String = ""
        ' Next free row of the income grid. It is never reset during an import, so income rows
        ' from every record are stacked one after another.
        Dim iSRNo As Integer = 0

        Dim xmlDoc As New XmlDocument
        ' If Load raises an error, execution still reaches the check below, and a document without
        ' a root element ends the import with a message.
        xmlDoc.Load(FileName)
        If xmlDoc.DocumentElement Is Nothing = True Then
            MsgBox("Blank or Invalid XML file, could not load the file", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Header fields and both grids are emptied before any element is read, so values missing
        ' from the file stay blank rather than keeping an earlier import's data. Grid row counts
        ' are not reduced here.
        cboQuarter.Text = ""
        lblFY.Text = ""
        cboReturnType.Text = ""
        txtTAN.Text = ""
        txtAckNo.Text = ""
        sprBasicDetails_Sheet1.ClearRange(0, 0, sprBasicDetails_Sheet1.RowCount, sprBasicDetails_Sheet1.ColumnCount, True)
        sprIncomeDetails_Sheet1.ClearRange(0, 0, sprIncomeDetails_Sheet1.RowCount, sprIncomeDetails_Sheet1.ColumnCount, True)


        ' Only direct children of the root are examined. Their order does not matter for the
        ' header fields, but each one named Form15GDtls is processed in full.
        For i = 0 To xmlDoc.DocumentElement.ChildNodes.Count - 1
            objXMLNode = xmlDoc.DocumentElement.ChildNodes(i)

            If objXMLNode.Equals(Nothing) Then Exit Sub

            ' Strips a leading "ns2:" so prefixed and unprefixed names compare alike; for example
            ' "ns2:Form15GDtls" becomes "Form15GDtls" through Substring(4, 15 - 4).
            If objXMLNode.Name.StartsWith("ns2:") Then sKey = objXMLNode.Name.Substring(4, objXMLNode.Name.Length - 4) Else sKey = objXMLNode.Name

            ' These two sections are skipped entirely; nothing in them is imported.
            If sKey = "CreationInfo" Or sKey = "Form_Details" Then
                Continue For
            End If

            If sKey = "Form15GDtls" Then
                If objXMLNode.HasChildNodes Then
                    For k = 0 To objXMLNode.ChildNodes.Count - 1
                        objXMLChildNode = TryCast(objXMLNode.ChildNodes(k), XmlElement)

                        ' Child elements of Form15GDtls are matched by name, so their order inside
                        ' it is free.
                        If objXMLChildNode.Name.StartsWith("ns2:") Then sKey1 = objXMLChildNode.Name.Substring(4, objXMLChildNode.Name.Length - 4) Else sKey1 = objXMLChildNode.Name

                        If objXMLChildNode IsNot Nothing Then
                            Select Case sKey1
                                Case "TAN"
                                    txtTAN.Text = objXMLChildNode.InnerText
                                Case "Quarter"
                                    cboQuarter.Text = objXMLChildNode.InnerText
                                Case "AcknowledgeNumber"
                                    txtAckNo.Text = objXMLChildNode.InnerText
                                Case "FinancialYr"
                                    ' Shows the year as a range ending in the next number, e.g.
                                    ' "5" would display as "5-6". A non-numeric value makes CDbl
                                    ' fail, and the label stays blank.
                                    lblFY.Text = objXMLChildNode.InnerText & "-" & (CDbl(objXMLChildNode.InnerText) + 1).ToString
                                Case "FilingType"
                                    ' Only the exact text "O" selects the first return type; any
                                    ' other value, including empty, selects the second entry.
                                    If objXMLChildNode.InnerText = "O" Then
                                        'Original
                                        cboReturnType.SelectedIndex = 0
                                    Else
                                        cboReturnType.SelectedIndex = 1
                                    End If
                                Case "Part1Dtls"
                                    If objXMLChildNode.HasChildNodes Then
                                        Dim objXMLChildNode1 As XmlElement

                                        ' Each child of Part1Dtls is one deductee record, and its
                                        ' index j is used directly as that record's row in the
                                        ' basic-details grid.
                                        For j = 0 To objXMLChildNode.ChildNodes.Count - 1
                                            If objXMLChildNode.ChildNodes(j) IsNot Nothing Then
                                                If objXMLChildNode.ChildNodes(j).HasChildNodes Then
                                                    For l = 0 To objXMLChildNode.ChildNodes(j).ChildNodes.Count - 1
                                                        If objXMLChildNode.ChildNodes(j).ChildNodes(l) IsNot Nothing Then
                                                            ' TryCast filters out non-element children such as
                                                            ' text or comments, which have no name to match.
                                                            objXMLChildNode1 = TryCast(objXMLChildNode.ChildNodes(j).ChildNodes(l), XmlElement)
                                                            If objXMLChildNode1 Is Nothing Then Continue For
                                                            If objXMLChildNode1.Name.StartsWith("ns2:") Then sKey2 = objXMLChildNode1.Name.Substring(4, objXMLChildNode1.Name.Length - 4) Else sKey2 = objXMLChildNode1.Name
                                                            If sKey2 = "Basicdtls" Then
                                                                If objXMLChildNode1.HasChildNodes Then
                                                                    ' Every field element of Basicdtls goes through the
                                                                    ' Select below. Unlike the outer levels, matching
                                                                    ' here uses the literal "ns2:" names, so an
                                                                    ' unprefixed field element matches no case.
                                                                    For m = 0 To objXMLChildNode1.ChildNodes.Count - 1
                                                                        If objXMLChildNode1.ChildNodes(m) IsNot Nothing Then
                                                                            ' Grows the grid whenever the row being written is
                                                                            ' at or past the last row, keeping one spare row
                                                                            ' below the data; e.g. with 5 rows, j = 4 raises the
                                                                            ' count to 6.
                                                                            If j >= sprBasicDetails_Sheet1.RowCount - 1 Then
                                                                                sprBasicDetails_Sheet1.RowCount += 1
                                                                            End If
                                                                            Select Case objXMLChildNode1.ChildNodes(m).Name
                                                                                Case "ns2:RecordType"
                                                                                    ' objXMLChildNode1("name") returns the first child
                                                                                    ' element with that name, so a repeated field only
                                                                                    ' ever contributes its first occurrence.
                                                                                    If objXMLChildNode1("ns2:RecordType").InnerText = "A" Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 0).Text = "Addition"
                                                                                    ElseIf objXMLChildNode1("ns2:RecordType").InnerText = "D" Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 0).Text = "Deletion"
                                                                                    ElseIf objXMLChildNode1("ns2:RecordType").InnerText = "U" Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 0).Text = "Update"
                                                                                    Else
                                                                                        sprBasicDetails_Sheet1.Cells(j, 0).Text = ""
                                                                                    End If

                                                                                Case "ns2:AssesseeName"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 3).Text = objXMLChildNode1("ns2:AssesseeName").InnerText
                                                                                Case "ns2:AssesseePAN"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 4).Text = objXMLChildNode1("ns2:AssesseePAN").InnerText

                                                                                Case "ns2:Status"
                                                                                    ' Status codes outside 1 to 9 match no case and
                                                                                    ' leave the cell as cleared.
                                                                                    Select Case objXMLChildNode1("ns2:Status").InnerText
                                                                                        Case "1"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Individual"
                                                                                        Case "2"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "HUF"
                                                                                        Case "3"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "AOP/BOI"
                                                                                        Case "4"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Trust"
                                                                                        Case "5"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Local Authority"
                                                                                        Case "6"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Artificial Juridical Person"
                                                                                        Case "7"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Co-operative Society"
                                                                                        Case "8"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Co-operative Bank"
                                                                                        Case "9"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 5).Text = "Private Discretionary Trust"

                                                                                    End Select
                                                                                Case "ns2:ResidentialStatus"
                                                                                    ' Only these three residential codes are recognised;
                                                                                    ' anything else leaves column 7 blank.
                                                                                    Select Case objXMLChildNode1("ns2:ResidentialStatus").InnerText
                                                                                        Case "RES"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 7).Text = "Resident"
                                                                                        Case "NRI"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 7).Text = "Non Resident"
                                                                                        Case "NOR"
                                                                                            sprBasicDetails_Sheet1.Cells(j, 7).Text = "R-NOR"
                                                                                    End Select
                                                                                Case "ns2:PreviousYr"
                                                                                    ' Appends the last two digits plus one, without zero
                                                                                    ' padding; e.g. a value ending in "19" gives the
                                                                                    ' suffix "20", and one ending in "99" gives "100".
                                                                                    sprBasicDetails_Sheet1.Cells(j, 6).Text = objXMLChildNode1("ns2:PreviousYr").InnerText & "-" & (CDbl(VB.Right(objXMLChildNode1("ns2:PreviousYr").InnerText, 2)) + 1).ToString
                                                                                Case "ns2:FlatDoorNo"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 8).Text = objXMLChildNode1("ns2:FlatDoorNo").InnerText
                                                                                Case "ns2:PremisesName"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 10).Text = objXMLChildNode1("ns2:PremisesName").InnerText
                                                                                Case "ns2:RoadOrStreet"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 9).Text = objXMLChildNode1("ns2:RoadOrStreet").InnerText
                                                                                Case "ns2:LocalityOrArea"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 11).Text = objXMLChildNode1("ns2:LocalityOrArea").InnerText
                                                                                Case "ns2:CityOrTownOrDistrict"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 12).Text = objXMLChildNode1("ns2:CityOrTownOrDistrict").InnerText
                                                                                Case "ns2:StateCode"
                                                                                    ' The state code is passed through
                                                                                    ' GalreRen_TDS.DecodeState, and whatever that
                                                                                    ' returns is written to column 13.
                                                                                    sprBasicDetails_Sheet1.Cells(j, 13).Text = GalreRen_TDS.DecodeState(objXMLChildNode1("ns2:StateCode").InnerText)
                                                                                Case "ns2:PinCode"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 14).Text = objXMLChildNode1("ns2:PinCode").InnerText
                                                                                Case "ns2:EmailAddress"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 15).Text = objXMLChildNode1("ns2:EmailAddress").InnerText
                                                                                Case "ns2:STDcode"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 16).Text = objXMLChildNode1("ns2:STDcode").InnerText
                                                                                Case "ns2:PhoneNo"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 17).Text = objXMLChildNode1("ns2:PhoneNo").InnerText
                                                                                Case "ns2:MobileNo"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 18).Text = objXMLChildNode1("ns2:MobileNo").InnerText
                                                                                Case "ns2:TaxAssessedFlag"
                                                                                    If objXMLChildNode1("ns2:TaxAssessedFlag").InnerText = "Y" Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 19).Text = "Yes"
                                                                                    ElseIf objXMLChildNode1("ns2:TaxAssessedFlag").InnerText = "N" Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 19).Text = "No"
                                                                                    End If

                                                                                Case "ns2:LatestAsstYr"
                                                                                    ' Built the same way as PreviousYr: the last two
                                                                                    ' characters plus one are appended after a hyphen.
                                                                                    sprBasicDetails_Sheet1.Cells(j, 20).Text = objXMLChildNode1("ns2:LatestAsstYr").InnerText & "-" & (CDbl(VB.Right(objXMLChildNode1("ns2:LatestAsstYr").InnerText, 2)) + 1).ToString
                                                                                Case "ns2:EstimatedInc"
                                                                                    ' VB.Val reads the leading numeric part and yields 0
                                                                                    ' for empty or non-numeric text, so amount and count
                                                                                    ' cells always receive a number.
                                                                                    sprBasicDetails_Sheet1.Cells(j, 21).Value = VB.Val(objXMLChildNode1("ns2:EstimatedInc").InnerText)
                                                                                Case "ns2:EstimatedTotalIncPrvYr"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 22).Value = VB.Val(objXMLChildNode1("ns2:EstimatedTotalIncPrvYr").InnerText)
                                                                                Case "ns2:TotalNoOfForm15g"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 23).Value = VB.Val(objXMLChildNode1("ns2:TotalNoOfForm15g").InnerText)
                                                                                Case "ns2:AggregateAmtForm15g"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 24).Value = VB.Val(objXMLChildNode1("ns2:AggregateAmtForm15g").InnerText)
                                                                                Case "ns2:UniqueIdNumber"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 2).Text = objXMLChildNode1("ns2:UniqueIdNumber").InnerText
                                                                                    ' Stored for the IncomeDtls that follows in the same
                                                                                    ' record, where it tags each income row and finds
                                                                                    ' the assessee name.
                                                                                    sUIN = objXMLChildNode1("ns2:UniqueIdNumber").InnerText
                                                                                    If sUIN <> "" Then
                                                                                        ' Column 1 takes the numeric value of the UIN's
                                                                                        ' second through tenth characters. A UIN shorter
                                                                                        ' than ten characters makes Substring fail, and that
                                                                                        ' cell stays blank.
                                                                                        sprBasicDetails_Sheet1.Cells(j, 1).Value = VB.Val(sUIN.Substring(1, 9))
                                                                                    End If
                                                                                Case "ns2:DeclarationDate"
                                                                                    ' Dates are rewritten day-first as dd/MM/yyyy. Text
                                                                                    ' that IsDate rejects leaves the cell empty instead
                                                                                    ' of raising an error.
                                                                                    If IsDate(objXMLChildNode1("ns2:DeclarationDate").InnerText) Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 25).Text = CDate(objXMLChildNode1("ns2:DeclarationDate").InnerText).ToString("dd/MM/yyyy")
                                                                                    Else
                                                                                        sprBasicDetails_Sheet1.Cells(j, 25).Text = ""
                                                                                    End If
                                                                                Case "ns2:AmtOfIncPaid"
                                                                                    sprBasicDetails_Sheet1.Cells(j, 26).Value = VB.Val(objXMLChildNode1("ns2:AmtOfIncPaid").InnerText)
                                                                                Case "ns2:DateIncPaid"
                                                                                    ' Follows the same IsDate guard and dd/MM/yyyy
                                                                                    ' format as the declaration date.
                                                                                    If IsDate(objXMLChildNode1("ns2:DateIncPaid").InnerText) Then
                                                                                        sprBasicDetails_Sheet1.Cells(j, 27).Text = CDate(objXMLChildNode1("ns2:DateIncPaid").InnerText).ToString("dd/MM/yyyy")
                                                                                    Else
                                                                                        sprBasicDetails_Sheet1.Cells(j, 27).Text = ""
                                                                                    End If

                                                                            End Select
                                                                        End If
                                                                    Next
                                                                End If
                                                            ElseIf sKey2 = "IncomeDtls" Then
                                                                ' Called once per IncomeDtls block, before any
                                                                ' income row for that record is written.
                                                                PopulateUIN()
                                                                If objXMLChildNode1.HasChildNodes Then
                                                                    Dim objXMLChildNode4 As XmlElement
                                                                    For n = 0 To objXMLChildNode1.ChildNodes.Count - 1
                                                                        objXMLChildNode4 = TryCast(objXMLChildNode1.ChildNodes(n), XmlElement)
                                                                        If objXMLChildNode4 Is Nothing Then Continue For

                                                                        ' Keeps a spare row below the data, using the same
                                                                        ' rule as the basic-details grid, but counting with
                                                                        ' the running iSRNo rather than the record index.
                                                                        If iSRNo >= sprIncomeDetails_Sheet1.RowCount - 1 Then
                                                                            sprIncomeDetails_Sheet1.RowCount += 1
                                                                        End If


                                                                        ' Tags the income row with the UIN from the
                                                                        ' preceding Basicdtls, or with empty text if this
                                                                        ' record had none or if Basicdtls came after
                                                                        ' IncomeDtls.
                                                                        sprIncomeDetails_Sheet1.Cells(iSRNo, 1).Text = sUIN
                                                                        Dim p As Integer
                                                                        ' Scans the filled rows of the basic-details grid
                                                                        ' for the first row whose column 2 matches this UIN,
                                                                        ' and copies that row's assessee name; if none
                                                                        ' matches, column 2 stays blank.
                                                                        For p = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                                                                            If sprBasicDetails_Sheet1.Cells(p, 2).Text.Trim = sUIN Then
                                                                                'Assessee name
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 2).Text = sprBasicDetails_Sheet1.Cells(p, 3).Text
                                                                                Exit For
                                                                            End If
                                                                        Next

                                                                        ' Fields of an income entry are read by position,
                                                                        ' not by name: child 1 goes to column 3, child 2 to
                                                                        ' column 5, child 3 supplies the section code and
                                                                        ' child 4 goes to column 6, while child 0 is not
                                                                        ' read. An entry with fewer children makes the
                                                                        ' indexing fail, and that cell is skipped.
                                                                        sprIncomeDetails_Sheet1.Cells(iSRNo, 3).Text = objXMLChildNode4.ChildNodes(1).InnerText
                                                                        sprIncomeDetails_Sheet1.Cells(iSRNo, 5).Text = objXMLChildNode4.ChildNodes(2).InnerText

                                                                        ' The section code is trimmed and expanded into a
                                                                        ' code-plus-description text; an unrecognised code
                                                                        ' leaves column 4 empty.
                                                                        Select Case objXMLChildNode4.ChildNodes(3).InnerText.Trim
                                                                            Case "192A" 'Payment of accumulated balance due to an employee
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "192A-Payment of accumulated balance due to an employee"
                                                                            Case "193" 'Interest on securities
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "193-Interest on securities"
                                                                            Case "194" 'Dividends
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "194-Dividends"
                                                                            Case "194A" 'Interest other than Interest on securities
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "194A-Interest other than Interest on securities"
                                                                            Case "194DA" 'Payment in respect of life insurance policy
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "194DA-Payment in respect of life insurance policy"
                                                                            Case "194EE" 'Payments in respect of deposits under National Savings Scheme
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "194EE-Payments in respect of deposits under National Savings Scheme"
                                                                            Case "194K" 'Income in respect of units
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = "194K-Income in respect of units"
                                                                            Case Else
                                                                                sprIncomeDetails_Sheet1.Cells(iSRNo, 4).Text = ""
                                                                        End Select
                                                                        ' Column 6 takes the entry's fifth child as raw
                                                                        ' text, with no numeric conversion.
                                                                        sprIncomeDetails_Sheet1.Cells(iSRNo, 6).Text = objXMLChildNode4.ChildNodes(4).InnerText
                                                                        ' Advances to the next income row. Because this
                                                                        ' counter spans every record, each entry gets its
                                                                        ' own row whichever record it came from.
                                                                        iSRNo += 1
                                                                    Next
                                                                End If
                                                                ' Clearing the UIN here keeps a later record that
                                                                ' lacks its own UniqueIdNumber from reusing this
                                                                ' record's UIN.
                                                                sUIN = ""
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        Next

                                    End If

                            End Select
                        End If

                    Next
                End If
            End If

        Next


    End Sub


End Class
