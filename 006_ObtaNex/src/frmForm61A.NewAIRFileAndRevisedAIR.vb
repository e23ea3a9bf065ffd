' Writes a caret-separated e-AIR text file for Form 61A transactions to output file number 2, as
' either an original return or a correction return depending on the selected return type.
' GenerateAIRTxtFileNew checks the license, asks for the save location, loads the stored
' transaction rows for the assessee, financial year and return type, recalculates totals and saves
' the form, then writes a file header (FH) line and a batch header (BH) line. For an original
' return it writes one TD line per stored row. For a correction it computes a net amount from
' database sums and then calls PrepareRevisedAIR, which walks the transaction grid and emits
' delete and add records by each row's revision mode. The shared counter lnLineNumber numbers
' every line and is left at the next free number before PrepareRevisedAIR runs.
Imports FarPoint.Win.Spread
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the whole file in one pass; any runtime error after the save dialog is reported once,
    ''' and the path through L0 then closes file number 2.
    ''' </summary>
    Private Sub GenerateAIRTxtFileNew()
        Dim dblTotalAmount As Double

        ' Licensed copies skip the gate entirely. An active demo is refused when the grid has more
        ' than 25 non-empty rows, and an expired demo is always refused; any other license value
        ' falls through and generates.
        If Not LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then

            Select Case LicenseType
                Case TaxPro_TDS.License_Type.DEMO_ACTIVE
                    If sprTranDetail_Sheet1.NonEmptyRowCount > 25 Then
                        MsgBox("In Demo Version AIR File Generation Available only for 25 Rows in Transaction Details. Contact Bluepeak Softworks", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                Case TaxPro_TDS.License_Type.DEMO_EXPIRED
                    MsgBox("Your Demo Period is expired. Contact Bluepeak Softworks", MsgBoxStyle.Information)
                    Exit Sub
            End Select

        End If

        Dim strTPName As String = ""
        Dim strFormType As String = ""
        Dim strIsGovPartyRef As String = ""
        Dim strTPPAN As String = ""

        ' Reset on every run, before the save dialog, so it is zero even when the user cancels.
        intPrevTransStartFrom = 0
        ' A cancelled dialog exits before the error handler is installed, so the close at L0 is
        ' not reached on this path.
        If Not OpenSaveDialog(txtName.Text, "61A") = True Then
            Exit Sub
        End If
        On Error GoTo L1

        Dim strState As String = ""

        Dim tmpTable As String
        Dim strQuery As String

        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim dr As DataRow


        ' Transaction tables are split per financial year, so "2015-16" in lblFY selects
        ' AIR_Form_61A_Trans_Detail_2015_16.
        tmpTable = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
        ' Quotes in the return type are doubled so the text stays one SQL literal; ordering by ID
        ' keeps the TD lines in entry order.
        strQuery = "Select * From " & tmpTable & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' Order By ID"

        dt = GetTable(strQuery)
        ' Both run on the loaded rows before any line is written to the file.
        CalculateTotalNew(dt)
        SaveForm61AInfo()


        Dim i As Integer
        Dim strLine As String = ""
        ' Index 0 is the original return and writes "O" in the batch header; any other index takes
        ' the correction branch and writes "R".
        If (cboReturnType.SelectedIndex = 0) Then

            lnLineNumber = 1
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "FH^AIR^"
            strLine = strLine & "1^F^"
            strLine = strLine & "1^^^^^^^"
            ' PrintLine writes each record as its own line of file number 2.
            PrintLine(2, strLine)
            strLine = ""

            lnLineNumber = lnLineNumber + 1
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "BH^1^"
            strLine = strLine & "O^65^^^"
            strLine = strLine & UCase(txtName.Text) & "^"
            strLine = strLine & UCase(txtTAN.Text) & "^"
            strLine = strLine & UCase(txtPAN.Text) & "^"
            strLine = strLine & txtFlat.Text & "^"
            strLine = strLine & txtFloor.Text & "^"
            strLine = strLine & txtBuilding.Text & "^"
            strLine = strLine & txtSector.Text & "^"
            ' Road and colony share one field joined by a comma, so two empty boxes still produce
            ' ",".
            strLine = strLine & txtRoad.Text & "," & txtColony.Text & "^"
            strLine = strLine & txtCity.Text & "^"
            strLine = strLine + DistrictNameToCode(cboDistrict.Text, cboState.Text) + "^"
            strLine = strLine & StateNameToCode(cboState.Text) & "^"
            strLine = strLine & txtPin.Text & "^"
            strLine = strLine & Strings.Left(cboStatus.Text, 1) & "^"
            ' The financial year is packed as the first four and last two characters, so "2015-16"
            ' becomes "201516".
            strLine = strLine & Strings.Left(mskFY.Text, 4) & Strings.Right(mskFY.Text, 2) & "^"

            ' A nil return reports zero transactions and zero value and writes no TD lines below.
            If bln61ANilReturn Then
                strLine = strLine & "0^"
                strLine = strLine & "0^^^^^"
            Else
                strLine = strLine & txtTotalTransaction.Text & "^"
                strLine = strLine & txtTotalValueOfTrans.Text & "^^^^^"
            End If
            strLine = strLine & Strings.Left(cboCITCode.Text, 2) & "^"
            strLine = strLine & UCase(Strings.Left(cboMedium.Text, 1)) & "^"
            strLine = strLine & UCase(txtPRName.Text) & "^"
            strLine = strLine & UCase(txtPRFatherName.Text) & "^"
            strLine = strLine & UCase(txtDesignation.Text) & "^"
            ' Dates are written as ddMMyyyy; text that is not a valid date leaves the field empty
            ' instead of stopping the file.
            If IsDate(txtDate.Text) Then
                strLine = strLine & CDate(txtDate.Text).ToString("ddMMyyyy") & "^"
            Else
                strLine = strLine & "^"
            End If
            strLine = strLine & UCase(txtPlace.Text) & "^^^"

            PrintLine(2, strLine)
            strLine = ""

            lnLineNumber = lnLineNumber + 1

            If bln61ANilReturn = False Then

                ' The transaction number only advances on rows with a non-zero
                ' JointTransPartyCount. A following row with count 0 keeps the same number and is
                ' a further party of that transaction: counts 2, 0 give two TD lines both numbered
                ' 1.
                lnTransactionNo = 0
                For i = 0 To dt.Rows.Count - 1
                    dr = dt.Rows(i)
                    strLine = ""
                    strIsGovPartyRef = ""


                    If Not Val(dr("JointTransPartyCount").ToString) = 0 Then
                        lnTransactionNo += 1
                    End If
                    strLine = strLine & lnLineNumber & "^"
                    'Details of Transaction
                    strLine = strLine & "TD^1^" & lnTransactionNo & "^"
                    strLine = strLine & dr("JointTransPartyCount").ToString & "^^^"

                    ' Only the first row of a transaction carries its date; continuation rows
                    ' leave it empty.
                    If Not (Val(dr("JointTransPartyCount").ToString) = 0) Then

                        If IsDate(dr("DateOfTransaction").ToString) Then
                            strLine = strLine & CDate(dr("DateOfTransaction").ToString).ToString("ddMMyyyy") & "^"
                        Else
                            strLine = strLine & "^"
                        End If
                    Else
                        strLine = strLine & "^"
                    End If
                    'Name, PAN and Type of Party
                    strLine = strLine & UCase(dr("TPName").ToString) & "^"
                    strLine = strLine & UCase(dr("TPPAN").ToString) & "^"
                    strIsGovPartyRef = UCase(dr("TPPAN").ToString)

                    strLine = strLine & dr("GovtIndicator").ToString.Trim & "^"

                    ' For a non-government ("NG") party, a blank PAN, the literal INVALIDPAN or a
                    ' PAN that CheckPan rejects marks the Form 61 indicator "Y", and a valid PAN
                    ' leaves it empty. Any other government indicator copies the stored
                    ' Form61Indicator.
                    If (strIsGovPartyRef = "" Or strIsGovPartyRef = "INVALIDPAN") And dr("GovtIndicator").ToString.Trim = "NG" Then
                        strLine = strLine & "Y" & "^"
                    Else
                        If dr("GovtIndicator").ToString.Trim = "NG" Then
                            If CheckPan(strIsGovPartyRef) = False Then
                                strLine = strLine & "Y" & "^"
                            Else
                                If CheckPan(strIsGovPartyRef) Then
                                    strLine = strLine & "" & "^"
                                End If
                            End If
                        Else
                            strLine = strLine & dr("Form61Indicator").ToString.Trim & "^"
                        End If
                    End If
                    strLine = strLine & dr("TPFlatNo").ToString.Trim & "^"
                    strLine = strLine & dr("TPFloorNo").ToString.Trim & "^"
                    strLine = strLine & dr("TPBuildName").ToString.Trim & "^"
                    strLine = strLine & dr("TPSector").ToString.Trim & "^"
                    strLine = strLine & dr("TPRoad").ToString.Trim & "^"
                    ' City is cut to 25 characters, then trimmed again in case the cut left
                    ' trailing spaces.
                    strLine = strLine & Trim(Strings.Left(dr("TPCity").ToString.Trim, 25)) & "^"
                    strState = dr("TPState").ToString
                    ' District and state may be stored either as codes or as names. Numeric values
                    ' pass through trimmed, and names go through the lookups, with the district
                    ' lookup also needing the state.
                    If IsNumeric(dr("TPDistrict").ToString) Then
                        strLine = strLine & Trim(dr("TPDistrict").ToString) & "^"
                    Else
                        strLine = strLine + DistrictNameToCode(dr("TPDistrict").ToString, strState) + "^"
                    End If
                    If IsNumeric(strState) Then
                        strLine = strLine & Trim(strState) & "^"
                    Else
                        strLine = strLine & StateNameToCode(strState) & "^"

                    End If
                    strLine = strLine & dr("TPPin").ToString & "^"
                    'Amount Paid Details
                    If Not (Val(dr("JointTransPartyCount").ToString) = 0) Then
                        strLine = strLine + TransactionModeToCode(dr("ModeOfTrans").ToString) + "^"
                    Else
                        strLine = strLine & "" & "^"

                    End If
                    If Not (Val(dr("JointTransPartyCount").ToString) = 0) Then
                        ' Val reads the leading number, so "1500.50" is written as 1500.5 and
                        ' non-numeric text as 0.
                        strLine = strLine & Val(dr("TransAmount").ToString) & "^"
                    Else
                        strLine = strLine & "" & "^"

                    End If
                    If Not (Val(dr("JointTransPartyCount").ToString) = 0) Then
                        If dr("TransCode").ToString = "" Then
                            strLine = strLine & "" & "^"
                        Else
                            ' Only the first three characters of the transaction code are written.
                            strLine = strLine & Strings.Left(dr("TransCode").ToString, 3) & "^"
                        End If
                    Else
                        strLine = strLine & "" & "^"
                    End If
                    ' The office details are written only on a transaction's first row.
                    If Not (Val(dr("JointTransPartyCount").ToString) = 0) Then
                        strLine = strLine & UCase(dr("OffName").ToString) & "^"
                        strLine = strLine & dr("OffFlatNo").ToString & "^"
                        strLine = strLine & dr("OffFloorNo").ToString & "^"
                        strLine = strLine & dr("OffBuildName").ToString & "^"
                        strLine = strLine & dr("OffSectorNo").ToString & "^"
                        strLine = strLine & dr("OffRoad").ToString & "^"
                        strLine = strLine & Strings.Left(dr("OffCity").ToString, 25) & "^"

                        strState = dr("OffState").ToString
                        If IsNumeric(dr("OffDistrict").ToString) Then
                            strLine = strLine & Trim(dr("OffDistrict").ToString) & "^"
                        Else
                            strLine = strLine + DistrictNameToCode(dr("OffDistrict").ToString, strState) + "^"
                        End If
                        If IsNumeric(strState) Then
                            strLine = strLine & Trim(strState) & "^"
                        Else
                            strLine = strLine & StateNameToCode(strState) & "^"

                        End If
                        strLine = strLine & dr("OffPin").ToString & "^"
                        PrintLine(2, strLine)
                    Else
                        ' Continuation rows write ten empty fields in place of the office name,
                        ' address parts, city, district, state and PIN, so every TD line keeps the
                        ' same field count.
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        strLine = strLine & "^"
                        PrintLine(2, strLine)

                    End If
                    ' Each row takes a line number whether or not it started a new transaction.
                    lnLineNumber = lnLineNumber + 1

                Next
            End If

        Else

            ' The correction file opens with the same FH line as an original return.
            lnLineNumber = 1
            strLine = ""
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "FH^AIR^"
            strLine = strLine & "1^F^"
            strLine = strLine & "1^^^^^^^"
            PrintLine(2, strLine)
            strLine = ""

            lnLineNumber = lnLineNumber + 1
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "BH^1^"
            strLine = strLine & "R^65^^^"
            strLine = strLine & UCase(txtName.Text) & "^"
            strLine = strLine & UCase(txtTAN.Text) & "^"
            strLine = strLine & UCase(txtPAN.Text) & "^"
            strLine = strLine & txtFlat.Text & "^"
            strLine = strLine & txtFloor.Text & "^"
            strLine = strLine & txtBuilding.Text & "^"
            strLine = strLine & txtSector.Text & "^"
            strLine = strLine & txtRoad.Text & "," & txtColony.Text & "^"
            strLine = strLine & txtCity.Text & "^"
            strLine = strLine + DistrictNameToCode(cboDistrict.Text, cboState.Text) + "^"
            strLine = strLine & StateNameToCode(cboState.Text) & "^"
            strLine = strLine & txtPin.Text & "^"
            strLine = strLine & Strings.Left(cboStatus.Text, 1) & "^"
            strLine = strLine & Strings.Left(mskFY.Text, 4) & Strings.Right(mskFY.Text, 2) & "^"

            ' The corrected-record count is written as it stands in the form field; it is not
            ' recounted here.
            strLine = strLine & intTotalCorrectedRecord & "^"

            tmpTable = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
            ' The net amount is the current total minus the previously reported total, then minus
            ' the rows marked for deletion below. With 10000 current, 8000 previous and 500
            ' deleted it is 1500. A NULL sum counts as 0.
            strQuery = "select sum(TransAmount)As TotalValueOfTransaction, sum(lastTransAmount) as PrevTotalTransAmount from " & tmpTable & "  where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'"
            ' The SQL Server and MySQL branches do the same arithmetic and differ only in the
            ' reader type used.
            CheckDatabaseConnection()

            If Not blnIsMySql Then
                Dim dRead As SqlClient.SqlDataReader = GetReader(strQuery)
                If dRead.Read Then
                    dblTotalAmount = IIf(IsDBNull(dRead!TotalValueOfTransaction), 0, dRead!TotalValueOfTransaction) - IIf(IsDBNull(dRead!PrevTotalTransAmount), 0, dRead!PrevTotalTransAmount)
                End If
                ' Each reader is closed before the next query is sent.
                dRead.Close()
            Else
                Dim dRead As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strQuery)
                If dRead.Read Then
                    dblTotalAmount = IIf(IsDBNull(dRead!TotalValueOfTransaction), 0, dRead!TotalValueOfTransaction) - IIf(IsDBNull(dRead!PrevTotalTransAmount), 0, dRead!PrevTotalTransAmount)
                End If
                dRead.Close()
            End If

            ' Rows whose revision mode starts with "D" are taken off again, since their amounts
            ' are still in the current total.
            strQuery = "select sum(TransAmount)As TotalValueOfTransaction from " & tmpTable & "  where AssesseeNo = " & Me.lblAssesseeNo.Text & "  And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Left(RevisionMode,1) ='D'"
            If Not blnIsMySql Then
                Dim dRead As SqlClient.SqlDataReader = GetReader(strQuery)
                If dRead.Read Then
                    dblTotalAmount = dblTotalAmount - IIf(IsDBNull(dRead!TotalValueOfTransaction), 0, dRead!TotalValueOfTransaction)
                End If
                dRead.Close()
            Else
                Dim dRead As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(strQuery)
                If dRead.Read Then
                    dblTotalAmount = dblTotalAmount - IIf(IsDBNull(dRead!TotalValueOfTransaction), 0, dRead!TotalValueOfTransaction)
                End If
                dRead.Close()
            End If

            ' The net amount can be negative when more value was removed than added.
            strLine = strLine & dblTotalAmount & "^"
            strLine = strLine & txtOriginalRRRNumber.Text & "^"
            If IsDate(mskOriginalRRDate.Text) Then
                strLine = strLine & CDate(mskOriginalRRDate.Text).ToString("ddMMyyyy") & "^"
            Else
                strLine = strLine & "^"
            End If
            strLine = strLine & txtPreviousRRRNumber.Text & "^"
            If IsDate(mskPreviousRRRDate.Text) Then
                strLine = strLine & CDate(mskPreviousRRRDate.Text).ToString("ddMMyyyy") & "^"
            Else
                strLine = strLine & "^"
            End If
            ' An empty combo writes an empty field; otherwise the first two characters of the CIT
            ' code or the first letter of the medium are written.
            If cboCITCode.Text = "" Then
                strLine = strLine & "^"
            Else
                strLine = strLine & Strings.Left(cboCITCode.Text, 2) & "^"
            End If
            If cboMedium.Text = "" Then
                strLine = strLine & "^"
            Else
                strLine = strLine & UCase(Strings.Left(cboMedium.Text, 1)) & "^"
            End If
            strLine = strLine & UCase(txtPRName.Text) & "^"
            strLine = strLine & UCase(txtPRFatherName.Text) & "^"
            strLine = strLine & UCase(txtDesignation.Text) & "^"
            If IsDate(txtDate.Text) Then
                strLine = strLine & CDate(txtDate.Text).ToString("ddMMyyyy") & "^"
            Else
                strLine = strLine & "^"
            End If
            strLine = strLine & UCase(txtPlace.Text) & "^"
            ' Only the first letter of the supplementary choice is written.
            strLine = strLine & Strings.Left(UCase(cboSupplementryFiled.Text), 1) & "^"
            If IsDate(mskCITLetterDate.Text) Then
                strLine = strLine & CDate(mskCITLetterDate.Text).ToString("ddMMyyyy") & "^"
            Else
                strLine = strLine & "^"
            End If
            ' The trailing carets close the remaining empty fields of the batch header.
            strLine = strLine & UCase(txtCITLetterRefNumber.Text) & "^^^"
            PrintLine(2, strLine)
            strLine = ""


            lnLineNumber = lnLineNumber + 1

            ' The transaction records follow the batch header, numbered on from the lnLineNumber
            ' set just above.
            PrepareRevisedAIR()

        End If


        ' Errors jump past this message to L1, so it is shown only when every line was written.
        MsgBox("E-AIR File Created Sucessfully." & vbCrLf & "1. Please validate file using e-AIR File Validation Utility." & vbCrLf & "2. Once file is validated an Upload file is generated.", MsgBoxStyle.Information)
L0:
        ' Errors are ignored from here so that closing file number 2 cannot raise again inside the
        ' handler path.
        On Error Resume Next
        FileClose(2)
        Exit Sub

L1:
        MsgBox("Error at frmForm61A - GenerateAIRTxtFileNew " & vbCrLf & Err.Description)
        Resume L0

    End Sub

    ''' <summary>
    ''' Column 1 of each grid row holds its revision mode and column 0 a value that must be non-zero
    ''' for updates and deletes. "Update" writes a delete then an add for the row, a mode starting
    ''' with "D" writes only a delete, and a mode starting with "A" hands over to AddNewRecord and
    ''' ends the scan.
    ''' </summary>
    Private Sub PrepareRevisedAIR()
        On Error GoTo L1
        Dim i As Long
        ' NonEmptyRowCount bounds the scan, so trailing blank rows of the sheet are not visited.
        For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
            ' Rows with no revision mode were not changed and produce no record.
            If sprTranDetail_Sheet1.Cells(i, 1).Text = "" Then Continue For
            Select Case sprTranDetail_Sheet1.Cells(i, 1).Text
                Case "Update"
                    ' Val gives 0 for an empty or non-numeric cell too, so such rows are skipped.
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) = 0 Then
                        Continue For
                    Else
                        ' The delete is written before the add so the old record is withdrawn
                        ' before its replacement.
                        DeleteAIRRecord(i)
                        AddAIRRecord(i)
                    End If
                Case Else
                    If Strings.Left(sprTranDetail_Sheet1.Cells(i, 1).Text, 1) = "D" Then
                        If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) = 0 Then
                            Continue For
                        Else
                            DeleteAIRRecord(i)
                        End If
                    ElseIf Strings.Left(sprTranDetail_Sheet1.Cells(i, 1).Text, 1) = "A" Then
                        AddNewRecord(i)
                        ' The loop stops at the first add row, so grid rows after it are not
                        ' visited by this scan.
                        Exit For
                    End If
            End Select
        Next
L0:
        Exit Sub

L1:
        ' This handler catches errors here, so the caller carries on and still shows its success
        ' message.
        MsgBox("Error at frmForm61A : PrepareRevisedAIR " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
