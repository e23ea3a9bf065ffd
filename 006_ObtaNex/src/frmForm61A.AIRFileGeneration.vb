' Writes a caret-separated AIR text return for Form 61A, one record per PrintLine, through file
' number 2, which must be open once OpenSaveDialog returns True. The first return type produces a
' file header, a batch header whose totals come from form fields, and one TD line per grid row.
' Any other return type produces the same header and a batch header whose totals are summed from
' the per-year transaction table, then hands the transaction lines to PrepareRevisedAIR. The field
' lnLineNumber numbers every record in sequence from 1. Any runtime error is reported and then
' falls through to closing file 2.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient


Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

#Region "Generate Text File"
    Private Sub GenerateAIRTxtFile()
        ' Only unlicensed installs are gated. An active demo stops when the grid has more than 25
        ' non-empty rows, and an expired demo always stops. Both checks return before any dialog
        ' is shown or any file is opened.
        If LicenseType <> License_Type.LIC_VERSION Then
            Select Case LicenseType
                Case License_Type.DEMO_ACTIVE
                    If sprTranDetail_Sheet1.NonEmptyRowCount > 25 Then
                        MsgBox("In Demo Version AIR File Generation Available only for 25 Rows in Transaction Details. Contact Bluestone Softworks Inc.", MsgBoxStyle.Information)
                        Return
                    End If
                Case License_Type.DEMO_EXPIRED
                    MsgBox("Your Demo Period is expired. Contact Bluestone Softworks Inc.", MsgBoxStyle.Information)
                    Return
            End Select
        End If
        ' strPrevName is the only one of these locals that is reused. It holds the state text from
        ' the current grid row so that a district name can be coded against that state.
        Dim strPrevPAN = ""
        Dim strPrevTAN = ""
        Dim strPrevName = ""
        Dim dtLastReturnDate As String = ""
        Dim strPreviousReturnType As String = ""

        ' Reset to 0 on every run so that a value left from an earlier generation does not carry
        ' over.
        intPrevTransStartFrom = 0

        ' A cancelled dialog exits here, before the error handler is armed, so FileClose is not
        ' reached and nothing is written.
        If OpenSaveDialog(txtName.Text, "61A") = False Then
            Exit Sub
        End If
        ' From here on, any error jumps to Err1, which shows the message and resumes at NextLine
        ' so that file 2 still gets closed.
        On Error GoTo Err1
        Dim strDistrictCode As String
        Dim strPreviousPan As String
        Dim strLine As String
        ' Index 0 of the return-type list is written as "O" in the batch header. Every other index
        ' is written as "R" and takes the second branch, which derives its totals from the
        ' database.
        If cboReturnType.SelectedIndex = 0 Then

            ' Every record starts with its sequence number and a caret. The counter starts at 1
            ' for the file header and is increased after each PrintLine.
            lnLineNumber = 1

            'First Row For File Header
            strLine = strLine & lnLineNumber & "^"
            ' Fixed file header: constant fields followed by six empty fields, giving
            ' "1^FH^AIR^1^F^1^^^^^^^".
            strLine = strLine + "FH^" & "AIR^" & "1^" & "F^" & "1^" & "^" & "^" & "^" & "^" & "^" & "^"
            'Print file header
            PrintLine(2, strLine)
            strLine = ""
            lnLineNumber = lnLineNumber + 1

            'Form Detail
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "BH^1^"
            strLine = strLine + "O^65^^^"
            strLine = strLine + UCase(txtName.Text) + "^"
            strLine = strLine + UCase(txtTAN.Text) + "^"
            strLine = strLine + UCase(txtPAN.Text) + "^"
            strLine = strLine + txtFlat.Text + "^"
            strLine = strLine + txtFloor.Text + "^"
            strLine = strLine + txtBuilding.Text + "^"
            ' Road and colony share one field joined by a comma, so when both are blank the field
            ' is just ",".
            strLine = strLine + txtSector.Text + "^" + txtRoad.Text + "," + txtColony.Text + "^"
            strLine = strLine + txtCity.Text + "^"
            ' The district code is looked up using both the district text and the state text, so a
            ' change to the state selection changes this field.
            strLine = strLine + DistrictNameToCode(cboDistrict.Text, cboState.Text) + "^"
            strLine = strLine + StateNameToCode(cboState.Text) + "^"
            strLine = strLine + txtPin.Text + "^"
            strLine = strLine + Microsoft.VisualBasic.Left(cboStatus.Text, 1) + "^"
            ' The financial-year text is collapsed to its first four and last two characters; for
            ' example "1234-56" becomes "123456".
            strLine = strLine + Microsoft.VisualBasic.Left(mskFY.Text, 4) + Microsoft.VisualBasic.Right(mskFY.Text, 2) + "^"
            ' A nil return writes 0 for both the count and the value. Otherwise the two total text
            ' boxes are copied unchecked. Either way, four empty fields follow to keep the columns
            ' aligned.
            If bln61ANilReturn = True Then
                strLine = strLine + "0^"
                strLine = strLine + "0^^^^^"
            Else
                strLine = strLine + txtTotalTransaction.Text + "^"
                strLine = strLine + txtTotalValueOfTrans.Text + "^^^^^"
            End If
            strLine = strLine + Microsoft.VisualBasic.Left(cboCITCode.Text, 2) + "^"
            strLine = strLine + UCase(Microsoft.VisualBasic.Left(cboMedium.Text, 1)) + "^"
            strLine = strLine + UCase(txtPRName.Text) + "^"
            strLine = strLine + UCase(txtPRFatherName.Text) + "^"
            strLine = strLine + UCase(txtDesignation.Text) + "^"
            ' Dates are written as ddMMyyyy only when IsDate accepts the text; otherwise an empty
            ' field keeps the field count unchanged.
            If IsDate(txtDate.Text) Then
                strLine = strLine + CDate(txtDate.Text).ToString("ddMMyyyy") + "^"
            Else
                strLine = strLine & "^"
            End If
            strLine = strLine + UCase(txtPlace.Text) + "^" + "^" + "^"
            'Print Form Detail
            PrintLine(2, strLine)
            strLine = ""
            lnLineNumber = lnLineNumber + 1

            'Print Transaction
            If bln61ANilReturn = False Then
                lnTransactionNo = 0
                Dim strPrevPanType As String = ""

                ' Rows 0 through NonEmptyRowCount-1 are read by fixed column index, so reordering
                ' the grid columns would shift the file fields.
                For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                    strLine = ""
                    strPreviousPan = ""
                    ' The transaction number advances only when column 0 holds a non-zero number.
                    ' For column 0 values of 5, 0 and 7, the rows are numbered 1, 1 and 2.
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        lnTransactionNo = lnTransactionNo + 1
                    End If
                    strLine = strLine & lnLineNumber & "^"
                    strLine = strLine & "TD^1^" & lnTransactionNo & "^"
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 0).Text + "^" + "^" + "^"
                    ' The column 3 date is written only for rows with a non-zero column 0; other
                    ' rows get an empty field.
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        If IsDate(sprTranDetail_Sheet1.Cells(i, 3).Text) Then
                            strLine = strLine + CDate(sprTranDetail_Sheet1.Cells(i, 3).Text).ToString("ddMMyyyy") + "^"
                        Else
                            strLine = strLine + "^"
                        End If
                    Else
                        strLine = strLine & "^"
                    End If

                    strLine = strLine + UCase(sprTranDetail_Sheet1.Cells(i, 4).Text) + "^"
                    strLine = strLine + UCase(sprTranDetail_Sheet1.Cells(i, 5).Text) + "^"

                    strPreviousPan = UCase(sprTranDetail_Sheet1.Cells(i, 5).Text)
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 6).Text + "^"
                    ' When column 6 is "NG", the next field becomes "Y" if the PAN is blank,
                    ' "INVALIDPAN" or fails CheckPan, and stays empty if CheckPan accepts it. For
                    ' any other column 6 value, column 7 is copied as it stands.
                    If (strPreviousPan = "" Or strPreviousPan = "INVALIDPAN") And sprTranDetail_Sheet1.Cells(i, 6).Text = "NG" Then
                        strLine = strLine + "Y^" ' Please check PAN is as per valid format
                    Else
                        If sprTranDetail_Sheet1.Cells(i, 6).Text = "NG" Then
                            If CheckPan(strPreviousPan) = False Then
                                strLine = strLine + "Y^" ' Please check PAN is as per valid format
                            Else
                                If CheckPan(strPreviousPan) = True Then
                                    strLine = strLine + "^"
                                End If
                            End If
                        Else
                            strLine = strLine + sprTranDetail_Sheet1.Cells(i, 7).Text + "^"
                        End If

                    End If
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 8).Text + "^"
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 9).Text + "^"
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 10).Text + "^"
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 11).Text + "^"
                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 12).Text + "^"

                    ' Column 13 is cut to 25 characters and then trimmed, so the written value can
                    ' be shorter than 25.
                    strLine = strLine + Trim(Microsoft.VisualBasic.Left(sprTranDetail_Sheet1.Cells(i, 13).Text, 25)) + "^"
                    ' The district field is written before the state field. Numeric cells pass
                    ' through trimmed; names are converted, and the district is converted against
                    ' the row's state text.
                    strPrevName = sprTranDetail_Sheet1.Cells(i, 14).Text

                    If IsNumeric(sprTranDetail_Sheet1.Cells(i, 15).Text) Then
                        strLine = strLine + Trim(sprTranDetail_Sheet1.Cells(i, 15).Text) + "^"
                    Else
                        strLine = strLine + DistrictNameToCode(sprTranDetail_Sheet1.Cells(i, 15).Text, strPrevName) + "^"
                    End If
                    If IsNumeric(sprTranDetail_Sheet1.Cells(i, 14).Text) Then
                        strLine = strLine + Trim(sprTranDetail_Sheet1.Cells(i, 14).Text) + "^"
                    Else
                        strLine = strLine + StateNameToCode(sprTranDetail_Sheet1.Cells(i, 14).Text) + "^"
                    End If

                    strLine = strLine + sprTranDetail_Sheet1.Cells(i, 16).Text + "^"
                    ' The mode, the amount and the first three characters of column 19 are written
                    ' only for rows with a non-zero column 0. Val turns a blank or non-numeric
                    ' amount into 0.
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        strLine = strLine + TransactionModeToCode(sprTranDetail_Sheet1.Cells(i, 17).Text) + "^"
                    Else
                        strLine = strLine + "^"
                    End If
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        strLine = strLine & Val(sprTranDetail_Sheet1.Cells(i, 18).Value) & "^"
                    Else
                        strLine = strLine + "^"
                    End If
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        If sprTranDetail_Sheet1.Cells(i, 19).Text = "" Then
                            strLine = strLine & "^"
                        Else
                            strLine = strLine + Microsoft.VisualBasic.Left(sprTranDetail_Sheet1.Cells(i, 19).Text, 3) + "^"
                        End If
                    Else
                        strLine = strLine + "^"
                    End If

                    ' Rows with a non-zero column 0 write the ten fields from columns 20–29, with
                    ' the same district-before-state coding as above. Other rows write ten empty
                    ' fields, so every TD line has the same field count.
                    If Val(sprTranDetail_Sheet1.Cells(i, 0).Value) <> 0 Then
                        'condition for No Records
                        strLine = strLine + UCase(sprTranDetail_Sheet1.Cells(i, 20).Text) + "^"
                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 21).Text + "^"
                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 22).Text + "^"
                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 23).Text + "^"
                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 24).Text + "^"
                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 25).Text + "^"

                        ' Column 26 is cut to 25 characters but, unlike column 13, is not trimmed.
                        strLine = strLine + Microsoft.VisualBasic.Left(sprTranDetail_Sheet1.Cells(i, 26).Text, 25) + "^"
                        strPrevName = sprTranDetail_Sheet1.Cells(i, 27).Text

                        If IsNumeric(sprTranDetail_Sheet1.Cells(i, 28).Text) Then
                            strLine = strLine + Trim(sprTranDetail_Sheet1.Cells(i, 28).Text) + "^"
                        Else
                            strLine = strLine + DistrictNameToCode(sprTranDetail_Sheet1.Cells(i, 28).Text, strPrevName) + "^"
                        End If

                        If IsNumeric(sprTranDetail_Sheet1.Cells(i, 27).Text) Then
                            strLine = strLine + Trim(sprTranDetail_Sheet1.Cells(i, 27).Text) + "^"
                        Else
                            strLine = strLine + StateNameToCode(sprTranDetail_Sheet1.Cells(i, 27).Text) + "^"
                        End If

                        strLine = strLine + sprTranDetail_Sheet1.Cells(i, 29).Text + "^"
                    Else
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                        strLine = strLine + "^"
                    End If

                    ' One record per grid row, each taking the next line number.
                    PrintLine(2, strLine)
                    lnLineNumber = lnLineNumber + 1
                Next
            End If
        Else
            ' Revised path: it restarts numbering at 1 and writes the same fixed file header as
            ' the original path.
            lnLineNumber = 1
            strLine = ""
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine + "FH^" & "AIR^" & "1^" & "F^" & "1^" & "^" & "^" & "^" & "^" & "^" & "^"
            'Print file header
            PrintLine(2, strLine)
            strLine = ""
            lnLineNumber = lnLineNumber + 1

            'Form Detail
            strLine = strLine & lnLineNumber & "^"
            strLine = strLine & "BH^1^"
            ' "R" marks the batch as a revision; the address and financial-year fields that follow
            ' match the original path.
            strLine = strLine + "R^65^^^"
            strLine = strLine + UCase(txtName.Text) + "^"
            strLine = strLine + UCase(txtTAN.Text) + "^"
            strLine = strLine + UCase(txtPAN.Text) + "^"
            strLine = strLine + txtFlat.Text + "^"
            strLine = strLine + txtFloor.Text + "^"
            strLine = strLine + txtBuilding.Text + "^"
            strLine = strLine + txtSector.Text + "^" + txtRoad.Text + "," + txtColony.Text + "^"
            strLine = strLine + txtCity.Text + "^"
            strLine = strLine + DistrictNameToCode(cboDistrict.Text, cboState.Text) + "^"
            strLine = strLine + StateNameToCode(cboState.Text) + "^"
            strLine = strLine + txtPin.Text + "^"
            strLine = strLine + Microsoft.VisualBasic.Left(cboStatus.Text, 1) + "^"
            strLine = strLine + Microsoft.VisualBasic.Left(mskFY.Text, 4) + Microsoft.VisualBasic.Right(mskFY.Text, 2) + "^"
            ' The corrected-record count comes from a form-level field and is written exactly as
            ' it stands at call time.
            strLine = strLine & intTotalCorrectedRecord & "^"
            Dim dblTotalTransAmount As Double
            Dim strTranTableName As String = ""

            ' One table per financial year. Hyphens in the label become underscores, so "1234-56"
            ' gives the suffix "1234_56".
            strTranTableName = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")
            ' Sums the current and previous amounts for this assessee and return type; single
            ' quotes in the return-type text are doubled inside the literal.
            Dim strSql As String = "select sum(TransAmount)As TotalValueOfTransaction, sum(lastTransAmount) as PrevTotalTransAmount " &
                            "from " & strTranTableName & "  " &
                            "where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "'"

            ' blnIsMySql chooses between the SqlClient reader and the MySql reader. Both branches
            ' do the same arithmetic and close the reader after one row.
            If blnIsMySql = False Then
                Dim dtrGetTotalTrans As SqlDataReader
                dtrGetTotalTrans = GetReader(strSql)
                If dtrGetTotalTrans.Read Then
                    ' A NULL sum, which is what SUM gives when no rows match, counts as 0. The net
                    ' is current minus previous: 1000 current and 600 previous give 400.
                    dblTotalTransAmount = IIf(IsDBNull(dtrGetTotalTrans!TotalValueOfTransaction), 0, dtrGetTotalTrans!TotalValueOfTransaction) - IIf(IsDBNull(dtrGetTotalTrans!PrevTotalTransAmount), 0, dtrGetTotalTrans!PrevTotalTransAmount)
                End If
                dtrGetTotalTrans.Close()
            Else
                Dim dtrGetTotalTrans As MySqlDataReader
                dtrGetTotalTrans = GetReaderMysql(strSql)
                If dtrGetTotalTrans.Read Then
                    dblTotalTransAmount = IIf(IsDBNull(dtrGetTotalTrans!TotalValueOfTransaction), 0, dtrGetTotalTrans!TotalValueOfTransaction) - IIf(IsDBNull(dtrGetTotalTrans!PrevTotalTransAmount), 0, dtrGetTotalTrans!PrevTotalTransAmount)
                End If
                dtrGetTotalTrans.Close()
            End If

            ' Second pass: it sums TransAmount only for rows whose RevisionMode starts with "D".
            ' That sum is subtracted, so in the example above a deleted sum of 150 leaves 250.
            strSql = "select sum(TransAmount)As TotalValueOfTransaction " &
                    "from " & strTranTableName & "  " &
                    "where AssesseeNo = " & Val(lblAssesseeNo.Text) & "  And ReturnType = '" & cboReturnType.Text.Replace("'", "''") & "' And Left(RevisionMode,1) ='D'"

            If blnIsMySql = False Then
                Dim dtrGetDeletedTransAmount As SqlDataReader
                dtrGetDeletedTransAmount = GetReader(strSql)
                If dtrGetDeletedTransAmount.Read Then
                    dblTotalTransAmount = dblTotalTransAmount - IIf(IsDBNull(dtrGetDeletedTransAmount!TotalValueOfTransaction), 0, dtrGetDeletedTransAmount!TotalValueOfTransaction)
                End If
                dtrGetDeletedTransAmount.Close()
            Else
                Dim dtrGetDeletedTransAmount As MySqlDataReader
                dtrGetDeletedTransAmount = GetReaderMysql(strSql)
                If dtrGetDeletedTransAmount.Read Then
                    dblTotalTransAmount = dblTotalTransAmount - IIf(IsDBNull(dtrGetDeletedTransAmount!TotalValueOfTransaction), 0, dtrGetDeletedTransAmount!TotalValueOfTransaction)
                End If
                dtrGetDeletedTransAmount.Close()
            End If

            ' The net total is written using the default Double-to-text conversion, so 250 is
            ' written as "250" with no decimals.
            strLine = strLine & dblTotalTransAmount & "^"
            ' The original and previous receipt numbers are copied unchecked; their dates are
            ' blank when they cannot be parsed.
            strLine = strLine + txtOriginalRRRNumber.Text + "^"
            If IsDate(mskOriginalRRDate.Text) Then
                strLine = strLine + CDate(mskOriginalRRDate.Text).ToString("ddMMyyyy") + "^"
            Else
                strLine = strLine + "^"
            End If

            strLine = strLine + txtPreviousRRRNumber.Text + "^"
            If IsDate(mskPreviousRRRDate.Text) Then
                strLine = strLine + CDate(mskPreviousRRRDate.Text).ToString("ddMMyyyy") + "^"
            Else
                strLine = strLine + "^"
            End If
            ' A blank CIT code or medium writes an empty field; otherwise only the first two
            ' characters, or the first character in upper case, are written.
            If cboCITCode.Text = "" Then
                strLine = strLine + "^"
            Else
                strLine = strLine + Microsoft.VisualBasic.Left(cboCITCode.Text, 2) + "^"
            End If
            If cboMedium.Text = "" Then
                strLine = strLine + "^"
            Else
                strLine = strLine + UCase(Microsoft.VisualBasic.Left(cboMedium.Text, 1)) + "^"
            End If
            strLine = strLine + UCase(txtPRName.Text) + "^"
            strLine = strLine + UCase(txtPRFatherName.Text) + "^"
            strLine = strLine + UCase(txtDesignation.Text) + "^"
            If IsDate(txtDate.Text) Then
                strLine = strLine + CDate(txtDate.Text).ToString("ddMMyyyy") + "^"
            Else
                strLine = strLine + "^"
            End If
            strLine = strLine + UCase(txtPlace.Text) + "^"
            ' Only the first letter of the supplementary selection is written, in upper case.
            strLine = strLine + Microsoft.VisualBasic.Left(UCase(cboSupplementryFiled.Text), 1) + "^"
            If IsDate(mskCITLetterDate.Text) Then
                strLine = strLine + CDate(mskCITLetterDate.Text).ToString("ddMMyyyy") + "^"
            Else
                strLine = strLine + "^"
            End If
            ' The CIT letter reference is followed by two empty trailing fields, which close the
            ' revised batch header.
            strLine = strLine + UCase(txtCITLetterRefNumber.Text) + "^" + "^" + "^"
            'Print Form Detail
            PrintLine(2, strLine)
            strLine = ""
            ' The counter is advanced past the batch header before PrepareRevisedAIR is called.
            lnLineNumber = lnLineNumber + 1

            'Print Transaction Detail
            PrepareRevisedAIR()
        End If

        ' Reached only when no error occurred, because the error handler resumes at NextLine below
        ' this message.
        MsgBox("E-AIR File Created Sucessfully." + vbNewLine + "1. Please validate file using e-AIR File Validation Utility." + vbNewLine + "2. Once file is validated an Upload file is generated.", MsgBoxStyle.Information)

NextLine:
        'Close Previous Open File
        On Error Resume Next
        FileClose(2)

        Exit Sub
Err1:   ' Error handler
        ' Shows where the failure happened together with the runtime error text.
        MsgBox("Error at frmForm61A - GenerateAIRTxtFile " + vbNewLine + Err.Description)
        ' Resuming at NextLine clears the error, skips the success message and still closes file
        ' 2.
        Resume NextLine
    End Sub

#End Region
End Class
