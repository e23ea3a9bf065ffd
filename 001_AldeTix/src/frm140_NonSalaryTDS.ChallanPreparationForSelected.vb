' Loads a batch header record into the deductor and responsible-person fields, reloads the
' transaction grid when the challan or section selection changes, and builds one challan from the
' grid rows the user selected. Challan preparation runs in order: it checks quarter and return
' type, then reads the selected rows that have no challan yet, honouring any row filter. It sums
' their tax columns and per-row interest, inserts a row into TDS_ComputationChallan and reads back
' the highest ChallanID for the same assessee, FY, quarter and return type. It then tags those
' transactions with that ID and reloads both grids. The shared blnFormLoad flag makes the
' selection handlers here return at once, and SqlText and IdList shape every user value that is
' concatenated into SQL text.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.Xml.XPath

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the deductor and responsible-person fields from one batch header record already split
    ''' into fields, so every index here is a fixed field position. Any error before the On Error
    ''' Resume Next jumps to the error label, shows the error and ends the load at that field, with
    ''' earlier fields already filled.
    ''' </summary>
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        On Error GoTo Err_ReadBatchHeader

        lblStatus.Text = "Please Wait Loading Deductor Info"
        txtPAN.Text = FVUFields(14)
        ' Field 16 is cut into a display year: a value such as "202324" gives Left 4 = "2023" and
        ' Right 2 = "24", so lblFY becomes "2023-2024". The quarter handlers later take both years
        ' from the first and last four characters of this text.
        lblFY.Text = Microsoft.VisualBasic.Left(FVUFields(16), 4) & "-20" & Microsoft.VisualBasic.Right(FVUFields(16), 2)
        ' The flag is held True only while the quarter is set from the record, so the selection
        ' handlers in this file that test it skip reloading the grid.
        blnFormLoad = True
        cboQuarter.Text = FVUFields(17)
        blnFormLoad = False
        Me.txtDeductorName.Text = FVUFields(18)
        txtBranch.Text = FVUFields(19)
        txtFlatNo.Text = FVUFields(20)
        txtPremise.Text = FVUFields(21)
        txtRoad.Text = FVUFields(22)
        txtArea.Text = FVUFields(23)
        txtCity.Text = FVUFields(24)
        cboState.Text = DecodeState(FVUFields(25))
        txtPIN.Text = FVUFields(26)
        txtEmail.Text = FVUFields(27)

        txtSTD.Text = FVUFields(28)
        txtPhone.Text = FVUFields(29)

        ' The type is only written when DecodeDeductorType returns something, so an unknown code
        ' leaves both combos with their previous text.
        If DecodeDeductorType(FVUFields(31)) <> "" Then
            Me.cboDeductorType.Text = DecodeDeductorType(FVUFields(31))
            Me.cboLastDeductorType.Text = DecodeDeductorType(FVUFields(31))
        End If
        ' The last-deductor-type combo is shown even when the field was empty and nothing was
        ' written into it.
        Me.cboLastDeductorType.Visible = True

        Me.txtPRName.Text = FVUFields(32)
        Me.txtPRDesignation.Text = FVUFields(33)
        Me.txtPRFlat.Text = FVUFields(34)
        Me.txtPRPremise.Text = FVUFields(35)
        Me.txtPRRoad.Text = FVUFields(36)
        Me.txtPRArea.Text = FVUFields(37)
        Me.txtPRTown.Text = FVUFields(38)
        Me.cboPRState.Text = DecodeState(FVUFields(39))
        Me.txtPRPIN.Text = FVUFields(40)
        Me.txtPREmail.Text = FVUFields(41)
        Me.txtPRCountry.Text = FVUFields(42)
        Me.txtPRSTD.Text = FVUFields(43)
        Me.txtPRPhone.Text = FVUFields(44)

        ' The receipt numbers are read only for a Revised return, so cboReturnType must already be
        ' set before this method is called.
        If cboReturnType.Text = "Revised" Then
            Me.txtOrgReceiptNo.Text = FVUFields(7)
            Me.txtPreviousReceiptNo.Text = FVUFields(8)
        End If
        Me.txtMinistryOther.Text = FVUFields(57)
        Me.cboMinistryState.Text = DecodeState(FVUFields(53))
        ' The decoded value is used directly as an index; an index outside the combo's items
        ' raises an error and jumps to the error label before the remaining fields are read.
        Me.cboMinistry.SelectedIndex = DecodeMinistryName(FVUFields(56))

        ' From here an error skips only the failing statement. A record too short to hold field 58
        ' or 67 therefore leaves those boxes with their old text instead of aborting.
        On Error Resume Next


        Me.txtPRPAN.Text = FVUFields(58)
        Me.txtAIN.Text = FVUFields(67)
        ' Field 8 also fills the previous acknowledgement box for every return type, not only for
        ' Revised.
        Me.txtPreviousAckNo.Text = FVUFields(8)
        Exit Sub

Err_ReadBatchHeader:
        ' Reached only for errors raised before the On Error Resume Next line; fields filled
        ' before the failure keep their new values.
        MsgBox("Error at frm140_NonSalaryTDS - ReadBatchHeader" & vbCrLf & Err.Description)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Reloads the transactions and passes True whenever the period boxes do not span the whole
    ''' selected quarter exactly. For example, with quarter index 2 and lblFY "2023-2024", only
    ''' "01/07/2023" to "30/09/2023" gives False. Index 0 spans the full year, from 01/04 of the
    ''' first year to 31/03 of the second year.
    ''' </summary>
    Private Sub cboChallanID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboChallanID.SelectedIndexChanged

        If blnFormLoad Then Exit Sub
        Select Case Me.cboQuarter.SelectedIndex
            Case 0
                ' The match is exact text, so a date in any other format, or with different
                ' padding, counts as a custom range and passes True.
                If Me.mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case 1
                'Apr 1 - Jun 30


                If Me.mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If


            Case 2
                'Jul 1 - Sep 30
                If Me.mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case 3
                'Oct 1-Dec-31

                If Me.mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            ' The January to March quarter takes its year from the right four characters of lblFY,
            ' because it falls in the second calendar year of the FY.
            Case 4
                'Jan 1-Mar-31
                If Me.mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            ' With no quarter selected (index -1), the full transaction list is loaded with False.
            Case Else
                LoadAllTransaction(False)
        End Select
    End Sub

    ''' <summary>
    ''' Repeats the period test of the challan-ID handler branch for branch, so any change to the
    ''' quarter date spans has to be made in both handlers.
    ''' </summary>
    Private Sub cboSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSection.SelectedIndexChanged
        If blnFormLoad Then Exit Sub
        Select Case Me.cboQuarter.SelectedIndex
            Case 0
                If Me.mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case 1
                'Apr 1 - Jun 30


                If Me.mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If


            Case 2
                'Jul 1 - Sep 30
                If Me.mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case 3
                'Oct 1-Dec-31

                If Me.mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case 4
                'Jan 1-Mar-31
                If Me.mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) And Me.mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(Me.lblFY.Text, 4) Then
                    LoadAllTransaction(False)
                Else
                    LoadAllTransaction(True)
                End If

            Case Else
                LoadAllTransaction(False)
        End Select
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveChallanDetails()
    End Sub

    ''' <summary>
    ''' Builds one challan from the selected grid rows whose challan column (18) is zero. Rows
    ''' already tagged are left out, and the transactions it covers are then stamped with the new
    ''' challan ID.
    ''' </summary>
    Private Sub PrepareChallanForSelectedRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepareChallanForSelectedRecordToolStripMenuItem.Click
        Dim blnChallanCreated As Boolean

        ' Both combos must have a selection, because quarter and return type are part of the key
        ' used to insert the challan and to find it again.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ClearTransaction()

        ' With no single section chosen, the challan takes its section and major head from the
        ' first eligible selected row, so mixed selections are accepted only after the user
        ' confirms.
        If cboSection.Text = "All" Or cboSection.SelectedIndex = -1 Then
            If MsgBox("You have not selected the section for which you want to prepare the challan. Make sure that all the transaction you have selected are of same section and also make sure that deductee type must be same either company or non company" & vbCrLf & "Do you want to continue with All and Multiple Section? (If Yes Selected then Section will be Taken of First Transaction in Challan)", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.No Then Exit Sub
        End If
        Dim strSectionCode As String = ""
        ' The cast assumes the sheet's row filter is a HideRowFilter. A Nothing result from
        ' GetIntersectedFilteredInRows is treated as no filtering, and every non-empty row is
        ' scanned; otherwise only the listed visible rows are considered.
        Dim cFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim FilteredInRow() As Integer = cFilter.GetIntersectedFilteredInRows()

        ' With nothing selected the method ends without any message.
        If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
            Dim dblTaxDeducted, dblTaxSurcharge, dblTaxEducationCess, dblInterestAmt As Double
            Dim strMajorHead As String = ""
            Dim dblSurcharge As Double
            Dim blnSkipAll As Boolean = True
            Dim lngChallanID As Long
            Dim strTAN As String
            Dim strSQL, strChallanDate, strTempID As String
            Dim dt As DataTable
            Dim dRow As DataRow
            dblTaxDeducted = 0
            dblTaxSurcharge = 0
            dblTaxEducationCess = 0
            dblInterestAmt = 0
            strTempID = ""
            ' This first pass only detects whether any selected row already has a challan (column
            ' 18 above zero), so that the user can be warned before continuing.
            If FilteredInRow Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) > 0 Then
                            blnChallanCreated = True
                            Exit For
                        End If
                    End If
                Next
            Else
                For j As Integer = 0 To FilteredInRow.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(FilteredInRow(j)) Then
                        If Val(sprTransDetails_Sheet1.Cells(FilteredInRow(j), 18).Value) > 0 Then
                            blnChallanCreated = True
                            Exit For
                        End If
                    End If
                Next
            End If
            dt = New DataTable
            If blnChallanCreated = True Then
                If MsgBox("This will prepare the Challan for only those record for which challan not prepared." & vbCrLf & "You might have select the record for which challan is already prepared.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If
            ' A cancelled box returns an empty string, which stops the challan. Typing a
            ' non-date uses today's date.
            strChallanDate = InputBox("Enter the Date in which you want to prepare Challan", "GalreRen e-TDS Corporate", Date.Today.ToString("dd/MM/yyyy"))
            If strChallanDate = "" Then Exit Sub
            If Not IsDate(strChallanDate) Then
                strChallanDate = Date.Today.ToString("dd/MM/yyyy")
            End If
            ' Loads the existing challans for this assessee, FY, quarter and return type. The
            ' table supplies the schema for the new row, and the same SQL is later handed to
            ' UpdateDataSet to write it. The assessee number is forced to a whole number, and text
            ' values go through SqlText.
            strSQL = "Select * From TDS_ComputationChallan Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)).ToString() & " And FY = '" & SqlText(lblFY.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'And ReturnType ='" & SqlText(cboReturnType.Text) & "'"
            dt = Connect.GetTable(strSQL)
            ' The new row is created here but only filled and added after all the selected rows
            ' have been totalled.
            dRow = dt.NewRow
            strSectionCode = ""
            If FilteredInRow Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) AndAlso Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                        ' Section and major head come from the first selected row without a
                        ' challan (column 18 zero). Column 19 equal to "1" selects the company
                        ' head, anything else the non-company head.
                        If strSectionCode = "" Then
                            strSectionCode = Microsoft.VisualBasic.Left(sprTransDetails_Sheet1.Cells(i, 33).Text, 3)
                            If sprTransDetails_Sheet1.Cells(i, 19).Text = "1" Then
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If

                        ' Column 0 IDs are joined with ", ", for example "12, 15, 20", and later
                        ' passed through IdList for the UPDATE statement.
                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                            If strTempID = "" Then
                                strTempID = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strTempID = strTempID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If

                        If Val(sprTransDetails_Sheet1.Cells(i, 18).Value) = 0 Then
                            dblSurcharge = 0
                            ' Columns 10, 11 and 12 are summed across all eligible rows, while
                            ' column 13 is read per row only as the rate for that row's interest.
                            dblTaxDeducted += Val(sprTransDetails_Sheet1.Cells(i, 10).Value)
                            dblTaxSurcharge += Val(sprTransDetails_Sheet1.Cells(i, 11).Value)
                            dblTaxEducationCess += Val(sprTransDetails_Sheet1.Cells(i, 12).Value)
                            dblSurcharge = Val(sprTransDetails_Sheet1.Cells(i, 13).Value)

                            strTAN = sprTransDetails_Sheet1.Cells(i, 5).Text
                            Dim strPAN As String = ""
                            strPAN = sprTransDetails_Sheet1.Cells(i, 4).Text
                            Dim lngDefaultDays As Integer = 0
                            Dim lngLogCharged As Integer = 0
                            Dim dblAmount As Double = 0
                            Dim dblInterestNew As Double = 0
                            Dim strGrossAmount As String = ""
                            Dim strNatureOfPayment As String = ""
                            ' These locals start fresh for each row; only dblInterestCalucated is
                            ' read after the call, and it is added to the running interest total.
                            Dim dblRate As Double = dblSurcharge
                            Dim dblInterestCalucated As Double = 0
                            ' Interest is worked out row by row against the chosen challan date,
                            ' the row's TAN and PAN and the form's FY and state, so the total
                            ' depends on the date entered above.
                            CalculateTDSInterestForProfessional(lngDefaultDays, lngLogCharged, dblAmount, dblInterestNew, strGrossAmount, "", strPAN, lblFY.Text, dblRate, strChallanDate, strTAN, dblInterestCalucated, cboState.Text, False, False, True, "")
                            dblInterestAmt += dblInterestCalucated
                        End If
                    End If
                Next
            Else
                ' Mirrors the unfiltered loop but walks the visible row indexes, so rows hidden by
                ' the filter are skipped even when they are selected.
                For jj As Integer = 0 To FilteredInRow.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(FilteredInRow(jj)) AndAlso Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 18).Value) = 0 Then
                        If strSectionCode = "" Then
                            strSectionCode = Microsoft.VisualBasic.Left(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 33).Text, 3)
                            If sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 19).Text = "1" Then 'Company
                                strMajorHead = "020-Company"
                            Else
                                strMajorHead = "021-NonCompany"
                            End If
                        End If
                        If Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 18).Value) = 0 Then
                            If strTempID = "" Then
                                strTempID = sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 0).Text
                            Else
                                strTempID = strTempID & ", " & sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 0).Text
                            End If
                        End If

                        If Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 18).Value) = 0 Then
                            dblSurcharge = 0
                            dblTaxDeducted += Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 10).Value)
                            dblTaxSurcharge += Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 11).Value)
                            dblTaxEducationCess += Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 12).Value)
                            dblSurcharge = Val(sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 13).Value)

                            strTAN = sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 5).Text
                            Dim strPAN As String = ""

                            strPAN = sprTransDetails_Sheet1.Cells(FilteredInRow(jj), 4).Text

                            Dim lngDefaultDays As Integer = 0
                            Dim lngLogCharged As Integer = 0
                            Dim dblAmount As Double = 0
                            Dim dblInterestNew As Double = 0
                            Dim strGrossAmount As String = ""
                            Dim strNatureOfPayment As String = ""
                            Dim dblRate As Double = dblSurcharge
                            Dim dblInterestCalucated As Double = 0
                            CalculateTDSInterestForProfessional(lngDefaultDays, lngLogCharged, dblAmount, dblInterestNew, strGrossAmount, "", strPAN, lblFY.Text, dblRate, strChallanDate, strTAN, dblInterestCalucated, cboState.Text, False, False, True, "")
                            dblInterestAmt += dblInterestCalucated
                        End If
                    End If
                Next
            End If

            ' A zero TDS total still creates a challan if the user agrees, with all amounts zero
            ' apart from any interest.
            If dblTaxDeducted = 0 Then
                If MsgBox("Total Of Transaction is 0. Do you want to Prepare Nil Challan?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.No Then Exit Sub
            End If

            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("UpdationMode") = ""
            dRow("FY") = lblFY.Text
            dRow("Quarter") = cboQuarter.Text
            dRow("FormType") = "140"
            dRow("ReturnType") = cboReturnType.Text

            ' The section is the first three characters of column 33. The codes "4IA" and "4IB"
            ' are stored as "94I", and "BA1" and "BA2" as "4BA"; any other code is stored
            ' unchanged.
            Select Case strSectionCode
                Case "4IA", "4IB"
                    dRow("TDSSection") = "94I"
                Case "BA1", "BA2"
                    dRow("TDSSection") = "4BA"
                Case Else
                    dRow("TDSSection") = strSectionCode
            End Select

            ' RoundComplete raises any fraction to the next whole number, for example 1234.01
            ' gives 1235. The outer Math.Round leaves that whole value unchanged.
            dRow("TDS") = Math.Round(RoundComplete(dblTaxDeducted), 0)
            dRow("Surcharge") = Math.Round(RoundComplete(dblTaxSurcharge), 0)
            dRow("EduCess") = Math.Round(RoundComplete(dblTaxEducationCess), 0)
            ' Interest is rounded to the nearest whole number instead of upward, and the same
            ' value is written to Interest2.
            dRow("Interest") = Math.Round(dblInterestAmt, 0)
            dRow("Fees") = 0
            dRow("Other") = 0
            ' The total is the rounded-up TDS, surcharge and cess plus the nearest-rounded
            ' interest. For example, TDS 100.2 gives 101, cess 3.5 gives 4 and interest 10.4 gives
            ' 10, so the total is 115.
            dRow("TotalTaxDeposited") = Math.Round(RoundComplete(dblTaxDeducted) + RoundComplete(dblTaxSurcharge) + RoundComplete(dblTaxEducationCess) + Math.Round(dblInterestAmt, 0), 0)
            dRow("ModeOfDeposite") = ""
            dRow("BSRCode") = ""
            dRow("ChallanNo") = ""
            dRow("DateOfDeposit") = strChallanDate
            dRow("ChallanDate") = strChallanDate
            dRow("MinorHead") = ""
            dRow("Interest2") = Math.Round(dblInterestAmt, 0)
            dRow("Other2") = 0
            dRow("ChequeNo") = 0
            dRow("MajorHead") = strMajorHead
            ' Utilization is set equal to the total deposited, so PendingBalance starts at zero.
            dRow("Utilization") = Math.Round(RoundComplete(dblTaxDeducted) + RoundComplete(dblTaxSurcharge) + RoundComplete(dblTaxEducationCess) + Math.Round(dblInterestAmt, 0), 0)
            dRow("PendingBalance") = 0
            dRow("LastTotalTaxDeposited") = 0

            dRow("ChallanMatchStatus") = ""
            dRow("LastBSRCode") = ""
            dRow("LastChallanNo") = ""
            dRow("LastDateOfDeposit") = ""

            dt.Rows.Add(dRow)
            ' The added row is written through the same select statement that loaded the table,
            ' and AcceptChanges then marks the local copy as unchanged.
            Connect.UpdateDataSet(strSQL, dt)
            dt.AcceptChanges()
            DataGateway.CheckDatabaseConnection()

            ' The new challan's ID is taken as the highest ChallanID for the same assessee, FY,
            ' quarter and return type, with 0 when none exists. Isnull and Ifnull are the SQL
            ' Server and MySQL spellings of the same fallback.
            If blnIsMySql = False Then
                strSQL = "Select Isnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString() & " And FY ='" & SqlText(lblFY.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
                Dim dr As SqlDataReader = Connect.GetReader(strSQL)
                If dr.Read Then
                    lngChallanID = dr("CID")
                Else
                    lngChallanID = 0
                End If
                dr.Close()
            Else
                strSQL = "Select Ifnull(Max(ChallanID),0) as CID  From TDS_ComputationChallan Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)).ToString() & " And FY ='" & SqlText(lblFY.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'"
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strSQL)
                If dr.Read Then
                    lngChallanID = dr("CID")
                Else
                    lngChallanID = 0
                End If
                dr.Close()
            End If
            ' Transactions are tagged only when an ID was found and at least one row ID was
            ' collected.
            If lngChallanID > 0 Then
                If strTempID <> "" Then
                    If blnIsMySql = False Then
                        ' The transaction table name carries strTaxYear, quoted with brackets for
                        ' SQL Server and backticks for MySQL. IdList turns each collected ID into
                        ' a whole number before it goes into the IN list.
                        strSQL = "Update [TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "] Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & IdList(strTempID) & ")"
                    Else
                        strSQL = "Update `TDSForm140_NonSalaryTDSTransaction_" & strTaxYear & "` Set TagedChallanID=" & lngChallanID & " , ChallanStatus='PreparedOrPaid' Where ID IN(" & IdList(strTempID) & ")"
                    End If
                    Connect.RunSql(strSQL)
                End If
            End If
            ' Both grids are reloaded so the new challan appears and the tagged rows now show a
            ' non-zero challan column, which keeps them out of the next preparation.
            LoadChallanDetails()
            LoadAllTransaction(False)
        End If
    End Sub
    ''' <summary>
    ''' Rounds toward positive infinity: 12.3 gives 13 and 12 stays 12. For negatives, Int floors,
    ''' so -2.5 gives Int -3, the difference is 0.5 and the result is -2.
    ''' </summary>
    Public Function RoundComplete(ByVal dblAmt As Double) As Long
        RoundComplete = IIf(dblAmt - Int(dblAmt) > 0, Int(dblAmt) + 1, Int(dblAmt))
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. For MySQL the text is escaped with
    ''' MySqlHelper.EscapeString; otherwise single quotes are doubled, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        If blnIsMySql Then
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(strValue)
        End If
        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Splits on commas and turns each piece into a whole number with Val, so " 15" gives 15 and a
    ''' non-numeric piece gives 0. For example, "12, 15" comes back as "12, 15", and an empty input
    ''' comes back as "0".
    ''' </summary>
    Private Function IdList(ByVal strIDs As String) As String
        Dim parts() As String = strIDs.Split(","c)
        For k As Integer = 0 To parts.Length - 1
            parts(k) = CLng(Val(parts(k))).ToString()
        Next
        Return String.Join(", ", parts)
    End Function
End Class
