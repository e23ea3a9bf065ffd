' Writes the caret-delimited text file for a Form 24G correction or cancellation statement, using
' the form's controls, the revised-record table and the revised-details sheet. Both methods write
' to VB file number 2, which must already be open for output when they are called, and both close
' it before returning normally. Each method resets the form-level lnLineNumber to 1 and puts its
' current value at the start of every record, so records are numbered in sequence. The correction
' file holds a file header, a batch header and one detail record per marked sheet row. The
' cancellation file holds only the two headers.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.IO.Compression
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports TaxProUpdate
Imports MySqlDBBackup

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form
#Region "Correction"
    ''' <summary>
    ''' Builds a correction file: the file header, a batch header of type M whose per-form totals
    ''' are net changes computed from the revised table, then one TD record for each sheet row whose
    ''' action column is filled. Any runtime error shows Err.Description and jumps to Proc_Exit,
    ''' which closes file 2, so the handle is released even after a partial write.
    ''' </summary>
    Private Sub PrepareCorrectionFile()
        On Error GoTo Err_Handler
        Dim K As Integer
        Dim strline As String
        ' lnLineNumber is a form-level field, so numbering restarts here on every call.
        lnLineNumber = 1

        Dim C As Integer
        strline = ""

        'FH Line
        strline = strline & lnLineNumber & "^"
        ' The header date comes from the local clock, written as day, month and year with no
        ' separators.
        strline = strline & "FH^F137^" & DateTime.Now.ToString("ddMMyyyy") & "^C^"
        strline = strline & "D^"
        strline = strline & txtAIN.Text & "^"
        strline = strline & "1^^^^^^^"

        ' PrintLine writes the record and a line terminator to file number 2. If that number is
        ' not open, it raises an error, which lands in Err_Handler.
        PrintLine(2, strline)
        strline = ""


        'BH
        lnLineNumber = lnLineNumber + 1
        strline = strline & lnLineNumber & "^"
        ' M marks this batch header as a correction. The cancellation method writes X here and
        ' keeps a parallel field layout.
        strline = strline & "BH^1^M^"
        strline = strline & txtAIN.Text & "^"
        strline = strline & "" & "^"
        strline = strline & txtAccountantName.Text & "^"
        strline = strline & txtAddress1.Text & "^"
        strline = strline & txtAddress2.Text & "^"
        strline = strline & txtAddress3.Text & "^"
        strline = strline & txtAddress4.Text & "^"
        strline = strline & txtCity.Text & "^"
        ' State names are not written as typed but pass through TaxPro_TDS.EncodeState. The same
        ' helper is used again for the responsible person's state and the deductor's state.
        strline = strline & TaxPro_TDS.EncodeState(cboState.Text) & "^"
        strline = strline & txtPIN.Text & "^"
        strline = strline & txtAOSTD.Text & "^"
        strline = strline & txtAOPhone.Text & "^"
        strline = strline & txtEmail.Text & "^"
        strline = strline & "" & "^"
        strline = strline & txtPRDesignation.Text & "^"
        ' Val parses the first four characters of the financial-year label and stops at the first
        ' non-digit, so a label that does not start with digits gives 0. An empty field follows.
        strline = strline & Val(Strings.Left(lblFY.Text, 4)) & "^" & "" & "^" 'Assessment Year
        ' Category index 0 writes A and index 1 writes S. No selection (-1) or any later index
        ' leaves the field empty.
        Select Case cboCategory.SelectedIndex
            Case 0
                strline = strline & "A^"
            Case 1
                strline = strline & "S^"
            Case Else
                strline = strline & "^"
        End Select
        strline = strline & "^" 'Accounting Year
        strline = strline & "1^"
        strline = strline & "^" ' Statement type 
        strline = strline & "^" ' Type of payment 
        strline = strline & "^" ' Minor head code 
        ' The item count and total reported are copied exactly as typed, with none of the numeric
        ' formatting applied to the per-form totals further on.
        strline = strline & txtNoOfItem5.Text & "^"
        strline = strline & txtTotalTDSReported.Text & "^"
        strline = strline & txtOriginalReceiptNo.Text & "^"
        strline = strline & txtPreviousReceiptNo.Text & "^"
        strline = strline & "^" 'Previous Provisional Receipt No
        strline = strline & "^" ' Pre section code 
        ' MonthCode converts the selected month name. The same month text also filters both
        ' revised-record queries below, so the header and the totals refer to one month.
        strline = strline & MonthCode(cboMonth.Text) & "^" 'Month Flag
        strline = strline & txtPRAddress1.Text & "^"
        strline = strline & txtPRAddress2.Text & "^"
        strline = strline & txtPRAddress3.Text & "^"
        strline = strline & txtPRAddress4.Text & "^"
        strline = strline & txtPRCity.Text & "^"
        strline = strline & TaxPro_TDS.EncodeState(cboPRState.Text) & "^"
        strline = strline & txtPRPin.Text & "^"
        strline = strline & txtPRSTD.Text & "^"
        strline = strline & txtPRPhone.Text & "^"
        strline = strline & txtPREmail.Text & "^"
        strline = strline & txtPRMobileNo.Text & "^"
        ' An empty country box falls back to the fixed code 113 instead of leaving the field
        ' empty.
        If CboAOCountry.Text <> "" Then
            strline = strline & TaxPro_TDS.EncodeCountryName(CboAOCountry.Text) & "^"
        Else
            strline = strline & "113^" 'India
        End If
        ' SelectedIndex = -1 means nothing is picked, so the field is left empty rather than
        ' encoding free text typed into the box.
        If cboDeductorState.SelectedIndex = -1 Then
            strline = strline & "^" ' Deductor state code 
        Else
            strline = strline & TaxPro_TDS.EncodeState(cboDeductorState.Text) & "^"
        End If
        If cboMinistry.SelectedIndex = -1 Then
            strline = strline & "^" ' Ministry name
        Else
            ' The & operator binds more loosely than +, so this is "0" followed by index+1: index
            ' 0 gives 01, index 8 gives 09 and index 9 gives 010.
            strline = strline & "0" & cboMinistry.SelectedIndex + 1 & "^"
        End If
        If cboSubMinistry.SelectedIndex = -1 Then
            strline = strline & "^" ' Sub ministry name 
        Else
            ' The sub-ministry code comes from GetSubMinistryCode using the displayed text, not
            ' the index.
            strline = strline + GetSubMinistryCode(cboSubMinistry.Text) + "^"
        End If
        strline = strline & txtSubMinistryNameOther.Text & "^" 'Sub Ministry Name Other

        ' Each of the four natures of deduction has a count, a tax total and a remittance total.
        ' All start at 0, so a form with no revised rows is reported as 0 and 0.00.
        Dim Form24Q As Long
        Dim Form24QTotalTax As Double
        Dim Form24QTotalRemittance As Double
        Dim Form26Q As Long
        Dim Form26QTotaltax As Double
        Dim Form26QTotalRemittance As Double
        Dim Form27Q As Long
        Dim Form27QTotalTax As Double
        Dim Form27QTotalRemittance As Double
        Dim Form27EQ As Long
        Dim Form27EQTotalTax As Double
        Dim Form27EQTotalRemittance As Double
        Dim strOrignalDDO As String

        Form24Q = 0
        Form26Q = 0
        Form27Q = 0
        Form27EQ = 0
        Form24QTotalTax = 0
        Form26QTotaltax = 0
        Form27QTotalTax = 0
        Form27EQTotalTax = 0
        Form24QTotalRemittance = 0
        Form26QTotalRemittance = 0
        Form27QTotalRemittance = 0
        Form27EQTotalRemittance = 0
        ' First pass: for the current assessee, year and month, it counts revised rows and sums
        ' current tax deducted and remitted per nature of deduction. Single quotes in the year and
        ' month are doubled so each stays one SQL literal, and the assessee number goes through
        ' Val so it is numeric.
        strOrignalDDO = "Select NatureOfDeduction,Count(*) as TransactionCount,Sum(TaxDeducted) as TaxDeducted, Sum(TDSRemitted) as TDSRemitted From TDS_Form137_24GRevised Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And MonthName='" & cboMonth.Text.Replace("'", "''") & "' And RevisionMode IN ('Add','Update','Delete') Group By NatureOfDeduction"
        Dim dtOrignalDDO As DataTable = Connect.GetTable(strOrignalDDO)

        For K = 0 To dtOrignalDDO.Rows.Count - 1
            ' Groups are matched on the exact nature text, and a group with any other text is
            ' ignored. Val reads a null sum as 0.
            Select Case dtOrignalDDO.Rows(K)("NatureOfDeduction").ToString()
                Case "Form 138 (Salary - 24Q)"
                    Form24Q = Val(dtOrignalDDO.Rows(K)("TransactionCount").ToString())
                    Form24QTotalTax = Val(dtOrignalDDO.Rows(K)("TaxDeducted").ToString())
                    Form24QTotalRemittance = Val(dtOrignalDDO.Rows(K)("TDSRemitted").ToString())
                Case "Form 140 (Non-Salary - 26Q)"
                    Form26Q = Val(dtOrignalDDO.Rows(K)("TransactionCount").ToString())
                    Form26QTotaltax = Val(dtOrignalDDO.Rows(K)("TaxDeducted").ToString())
                    Form26QTotalRemittance = Val(dtOrignalDDO.Rows(K)("TDSRemitted").ToString())
                Case "Form 144 (Non-Resident - 27Q)"
                    Form27Q = Val(dtOrignalDDO.Rows(K)("TransactionCount").ToString())
                    Form27QTotalTax = Val(dtOrignalDDO.Rows(K)("TaxDeducted").ToString())
                    Form27QTotalRemittance = Val(dtOrignalDDO.Rows(K)("TDSRemitted").ToString())
                Case "Form 143 (TCS - 27EQ)"
                    Form27EQ = Val(dtOrignalDDO.Rows(K)("TransactionCount").ToString())
                    Form27EQTotalTax = Val(dtOrignalDDO.Rows(K)("TaxDeducted").ToString())
                    Form27EQTotalRemittance = Val(dtOrignalDDO.Rows(K)("TDSRemitted").ToString())
            End Select
        Next K


        ' Second pass: it groups the same rows by their previous nature and subtracts the previous
        ' tax and remittance, so each form's totals become net changes. Example: a 24Q row whose
        ' tax goes from 3000 to 5000 nets 2000. A row moved from 26Q to 24Q with 1000 tax adds
        ' 1000 to 24Q and subtracts 1000 from 26Q. Counts come only from the first pass.
        strOrignalDDO = "Select LastNatureOfDeduction,Count(*) as TransactionCount,Sum(LastTaxDeducted) as TaxDeducted, Sum(LastTDSRemitted) as TDSRemitted From TDS_Form137_24GRevised Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And MonthName='" & cboMonth.Text.Replace("'", "''") & "' And RevisionMode IN ('Add','Update','Delete') Group By LastNatureOfDeduction"
        dtOrignalDDO = New DataTable
        dtOrignalDDO = Connect.GetTable(strOrignalDDO)

        Dim J As Short
        For J = 0 To dtOrignalDDO.Rows.Count - 1
            Select Case dtOrignalDDO.Rows(J)("LastNatureOfDeduction").ToString()
                Case "Form 138 (Salary - 24Q)" 'Form 24Q
                    Form24QTotalTax = Form24QTotalTax - Val(dtOrignalDDO.Rows(J)("TaxDeducted").ToString())
                    Form24QTotalRemittance = Form24QTotalRemittance - Val(dtOrignalDDO.Rows(J)("TDSRemitted").ToString())
                Case "Form 140 (Non-Salary - 26Q)" 'Form 26Q
                    Form26QTotaltax = Form26QTotaltax - Val(dtOrignalDDO.Rows(J)("TaxDeducted").ToString())
                    Form26QTotalRemittance = Form26QTotalRemittance - Val(dtOrignalDDO.Rows(J)("TDSRemitted").ToString())
                Case "Form 144 (Non-Resident - 27Q)" 'Form 27Q
                    Form27QTotalTax = Form27QTotalTax - Val(dtOrignalDDO.Rows(J)("TaxDeducted").ToString())
                    Form27QTotalRemittance = Form27QTotalRemittance - Val(dtOrignalDDO.Rows(J)("TDSRemitted").ToString())
                Case "Form 143 (TCS - 27EQ)" 'Form 27EQ
                    Form27EQTotalTax = Form27EQTotalTax - Val(dtOrignalDDO.Rows(J)("TaxDeducted").ToString())
                    Form27EQTotalRemittance = Form27EQTotalRemittance - Val(dtOrignalDDO.Rows(J)("TDSRemitted").ToString())
            End Select
        Next J

        strline = strline & Form24Q & "^"
        ' FormatNumber gives two decimals, a leading zero, no parentheses and no digit grouping. A
        ' net change of -1234.5 is written as -1234.50, and 0.5 as 0.50.
        strline = strline & FormatNumber(Form24QTotalTax, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & FormatNumber(Form24QTotalRemittance, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & Form26Q & "^"
        strline = strline & FormatNumber(Form26QTotaltax, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & FormatNumber(Form26QTotalRemittance, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & Form27Q & "^"
        strline = strline & FormatNumber(Form27QTotalTax, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & FormatNumber(Form27QTotalRemittance, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & Form27EQ & "^"
        strline = strline & FormatNumber(Form27EQTotalTax, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & FormatNumber(Form27EQTotalRemittance, 2, TriState.True, TriState.False, TriState.False) & "^"
        strline = strline & "^"
        strline = strline & txtCountOfDDO.Text & "^" 'No of DDO taken on record 
        ' The typed total is parsed with Val before formatting. Non-numeric text becomes 0.00, and
        ' "1,000" becomes 1.00 because Val stops at the comma.
        strline = strline & FormatNumber(Val(txtTotalTDSRemitted.Text), 2, TriState.True, TriState.False, TriState.False) & "^" 'Total TDS Amount Remitted into Govt Account
        strline = strline & txtDDOAdded.Text & "^"
        strline = strline & txtDDOUpdated.Text & "^"
        strline = strline & txtDDODeleted.Text & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        ' Both TANs and the AG code are trimmed before writing. The licence key field that follows
        ' is written empty.
        strline = strline & msktxtAOTAN.Text.Trim & "^"
        strline = strline & msktxtSplTAN.Text.Trim & "^"
        strline = strline & txtAGCode.Text.Trim & "^"
        strline = strline & "" & "^" 'Licence Key
        strline = strline & txtPRFName.Text.Trim & "^"
        strline = strline & txtPRMName.Text.Trim & "^"
        strline = strline & txtPRName.Text.Trim & "^"
        If CboPRCountry.Text <> "" Then
            strline = strline & TaxPro_TDS.EncodeCountryName(CboPRCountry.Text) & "^"
        Else
            strline = strline & "113^" 'India
        End If
        ' The counter is advanced once after the batch header so the first detail record continues
        ' the sequence.
        PrintLine(2, strline)
        lnLineNumber = lnLineNumber + 1


        ' Walks the revised-details sheet up to its last non-empty row. A row whose action column
        ' (column 1) is blank writes nothing and uses no line number.
        With sprDDODetailsRevised_Sheet1
            For C = 0 To .NonEmptyRowCount - 1
                strline = ""
                If .Cells(C, 1).Text <> "" Then
                    strline = strline & lnLineNumber & "^"
                    strline = strline & "TD^1^"
                    ' The action text maps to N, U or D. Any other non-blank text still writes a
                    ' record, but with an empty action field.
                    Select Case .Cells(C, 1).Text
                        Case "Add"
                            strline = strline & "N^"
                        Case "Update"
                            strline = strline & "U^"
                        Case "Delete"
                            strline = strline & "D^"
                        Case Else
                            strline = strline & "^"
                    End Select


                    strline = strline & Trim(.Cells(C, 0).Text) & "^" 'Sr_no
                    ' The previous CPIN in column 2 is written, upper-cased, only for Update. Add
                    ' and Delete leave it empty, while the current CPIN from column 3 is always
                    ' written.
                    If .Cells(C, 1).Text = "Update" Then
                        strline = strline + Trim(.Cells(C, 2).Text).ToUpper + "^" 'Last Vendor CPIN
                    Else
                        strline = strline & "^"
                    End If
                    strline = strline & .Cells(C, 3).Text.ToUpper & "^" 'Current Vendor CPIN
                    ' Both branches emit seventeen fields, so later fields stay aligned whatever
                    ' the action. A Delete row keeps only two 0.00 amounts and the current form
                    ' code from column 10. All its other fields are blank.
                    If .Cells(C, 1).Text = "Delete" Then
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "0.00^"
                        ' The current nature in column 10 maps to F138, F140, F144 or F143, and
                        ' unrecognised text leaves the field empty. The same mapping is repeated
                        ' below for the previous nature in column 9.
                        Select Case .Cells(C, 10).Text
                            Case "Form 138 (Salary - 24Q)"
                                strline = strline & "F138^"
                            Case "Form 140 (Non-Salary - 26Q)"
                                strline = strline & "F140^"
                            Case "Form 144 (Non-Resident - 27Q)"
                                strline = strline & "F144^"
                            Case "Form 143 (TCS - 27EQ)"
                                strline = strline & "F143^"
                            Case Else
                                strline = strline & "^"
                        End Select
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "0.00^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                    Else
                        strline = strline & .Cells(C, 4).Text & "^" 'Description
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        strline = strline + "^" '               'Added 11-12-2024
                        ' Amounts are read through Val from the cell values, not the display text,
                        ' so an empty cell becomes 0.00. Column 21 is written here, and column 24
                        ' after the text fields.
                        strline = strline + FormatNumber(Val(sprDDODetailsRevised_Sheet1.Cells(C, 21).Value), 2, TriState.True, TriState.False, TriState.False) & "^"

                        Select Case .Cells(C, 10).Text
                            Case "Form 138 (Salary - 24Q)"
                                strline = strline & "F138^"
                            Case "Form 140 (Non-Salary - 26Q)"
                                strline = strline & "F140^"
                            Case "Form 144 (Non-Resident - 27Q)"
                                strline = strline & "F144^"
                            Case "Form 143 (TCS - 27EQ)"
                                strline = strline & "F143^"
                            Case Else
                                strline = strline & "^"
                        End Select
                        ' Columns 6 and 8 are copied as displayed text, with no formatting.
                        strline = strline & .Cells(C, 6).Text & "^"
                        strline = strline & .Cells(C, 8).Text & "^"
                        strline = strline & "^"
                        strline = strline + FormatNumber(Val(sprDDODetailsRevised_Sheet1.Cells(C, 24).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                    End If

                    ' Both branches emit five fields. Update writes previous amounts from columns
                    ' 23 and 20 around text from columns 5 and 7, while other actions leave those
                    ' four blank. Both end with the form code mapped from column 9.
                    If .Cells(C, 1).Text = "Update" Then
                        strline = strline + FormatNumber(Val(sprDDODetailsRevised_Sheet1.Cells(C, 23).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                        strline = strline & .Cells(C, 5).Text & "^"
                        strline = strline & .Cells(C, 7).Text & "^"
                        strline = strline + FormatNumber(Val(sprDDODetailsRevised_Sheet1.Cells(C, 20).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                        Select Case .Cells(C, 9).Text
                            Case "Form 138 (Salary - 24Q)"
                                strline = strline & "F138^"
                            Case "Form 140 (Non-Salary - 26Q)"
                                strline = strline & "F140^"
                            Case "Form 144 (Non-Resident - 27Q)"
                                strline = strline & "F144^"
                            Case "Form 143 (TCS - 27EQ)"
                                strline = strline & "F143^"
                            Case Else
                                strline = strline & "^"
                        End Select
                    Else
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        strline = strline & "^"
                        Select Case .Cells(C, 9).Text
                            Case "Form 138 (Salary - 24Q)"
                                strline = strline & "F138^"
                            Case "Form 140 (Non-Salary - 26Q)"
                                strline = strline & "F140^"
                            Case "Form 144 (Non-Resident - 27Q)"
                                strline = strline & "F144^"
                            Case "Form 143 (TCS - 27EQ)"
                                strline = strline & "F143^"
                            Case Else
                                strline = strline & "^"
                        End Select
                    End If

                    ' Every detail record ends with these three empty fields.
                    strline = strline & "^" 'No of DDOs/PAO taken on Record
                    strline = strline & "^" 'No of Corrections Accepted
                    strline = strline & "^" 'No of Corrections Rejected
                    PrintLine(2, strline)
                    lnLineNumber = lnLineNumber + 1
                End If
            Next C
        End With
        ' Closing here means the success message follows a complete write. Execution then falls
        ' through into Proc_Exit.
        FileClose(2)

        MsgBox("Text File has been created successfully " & vbCrLf & " To generate FVU File Click on Validate Button present on Form 24G", MsgBoxStyle.Information)

Proc_Exit:
        FileClose(2)
        Exit Sub

' Shows the method name and the error text. Resume then clears the error and continues at
' Proc_Exit, so the exception never reaches the caller.
Err_Handler:
        MsgBox("frmForm137_24G - PrepareCorrectionFile :" & vbCrLf & Err.Description)
        Resume Proc_Exit
    End Sub
#End Region
#Region "Cancelation"
    ''' <summary>
    ''' Builds a cancellation file: the same file header and a batch header of type X, with address,
    ''' contact and totals fields blank or zeroed, and no detail records. There is no On Error
    ''' handler, so an exception from a control or helper propagates to the caller.
    ''' </summary>
    Private Sub PrepareCancelationFile()
        Dim strline As String

        'Prepare Text File
        lnLineNumber = 1
        strline = ""

        'FH Line
        strline = strline & lnLineNumber & "^"
        strline = strline & "FH^F137^" & DateTime.Now.ToString("ddMMyyyy") & "^C^"
        strline = strline & "D^"
        strline = strline & txtAIN.Text & "^"
        strline = strline & "1^^^^^^^"

        PrintLine(2, strline)
        strline = ""


        'BH
        lnLineNumber = lnLineNumber + 1
        strline = strline & lnLineNumber & "^"
        strline = strline & "BH^1^X^"
        strline = strline & txtAIN.Text & "^"
        strline = strline & "" & "^"
        strline = strline & txtAccountantName.Text & "^"
        strline = strline & txtAddress1.Text & "^"
        strline = strline & txtAddress2.Text & "^"
        strline = strline & txtAddress3.Text & "^"
        strline = strline & txtAddress4.Text & "^"
        strline = strline & "^" 'City
        strline = strline & "^" 'State code
        strline = strline & "^" 'Pincode
        strline = strline & "^" 'STD
        strline = strline & "^" 'Phone No
        strline = strline & "^" 'Email
        ' After the blank e-mail field this writes the responsible person's name, in the spot the
        ' correction header leaves empty. The designation field is blank.
        strline = strline & txtPRName.Text & "^"
        strline = strline & "^" 'Designation
        strline = strline & Val(Strings.Left(lblFY.Text, 4)) & "^" & "" & "^" 'Assessment Year
        Select Case cboCategory.SelectedIndex
            Case 0
                strline = strline & "A^"
            Case 1
                strline = strline & "S^"
            Case Else
                strline = strline & "^"
        End Select
        strline = strline & "^" 'Accounting Year
        strline = strline & "^" 'Revision Number
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        ' The item count and reported total are fixed at 0 and 0.00 rather than read from the
        ' form. The original and previous receipt numbers are still copied as typed.
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & txtOriginalReceiptNo.Text & "^"
        strline = strline & txtPreviousReceiptNo.Text & "^"
        strline = strline & "^" 'Token Number
        strline = strline & "^" 'Receipt date
        ' The month flag, and later the country, deductor-state, ministry and sub-ministry fields,
        ' follow the same rules as in the correction header.
        strline = strline & MonthCode(cboMonth.Text) & "^" 'Month Flag
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        If CboAOCountry.Text <> "" Then
            strline = strline & TaxPro_TDS.EncodeCountryName(CboAOCountry.Text) & "^"
        Else
            strline = strline & "113^"
        End If
        If cboDeductorState.SelectedIndex = -1 Then
            strline = strline & "^" ' Deductor state code 
        Else
            strline = strline & TaxPro_TDS.EncodeState(cboDeductorState.Text) & "^"
        End If
        If cboMinistry.SelectedIndex = -1 Then
            strline = strline & "^" ' Ministry name
        Else
            strline = strline & "0" & cboMinistry.SelectedIndex + 1 & "^"
        End If
        If cboSubMinistry.SelectedIndex = -1 Then
            strline = strline & "^" ' Sub ministry name 
        Else
            strline = strline + GetSubMinistryCode(cboSubMinistry.Text) + "^"
        End If
        strline = strline & txtSubMinistryNameOther.Text & "^" 'Sub Ministry Name Other
        ' The four per-form count, tax and remittance triples are all zero. They keep the
        ' correction header's order, but no query is made against the revised table.
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & "0.00^"
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & "0.00^"
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & "0.00^"
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & "0.00^"
        ' The registration number goes where the correction header writes an empty field. The DDO
        ' count, total remitted and the added, updated and deleted counts that follow are all
        ' zeroed.
        strline = strline & txtPAORegistrationNo.Text & "^"
        strline = strline & "0^"
        strline = strline & "0.00^"
        strline = strline & "0^"
        strline = strline & "0^"
        strline = strline & "0^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & "^"
        strline = strline & msktxtAOTAN.Text.Trim & "^"
        strline = strline & msktxtSplTAN.Text.Trim & "^"
        strline = strline & txtAGCode.Text.Trim & "^"
        strline = strline & "" & "^" 'Licence Key
        strline = strline & txtPRFName.Text.Trim & "^"
        strline = strline & txtPRMName.Text.Trim & "^"
        strline = strline & txtPRName.Text.Trim & "^"
        If CboPRCountry.Text <> "" Then
            strline = strline & TaxPro_TDS.EncodeCountryName(CboPRCountry.Text) & "^"
        Else
            strline = strline & "113^"
        End If
        ' Only the two headers are written, so lnLineNumber ends at 2 and, unlike in the
        ' correction method, is not advanced after the last record.
        PrintLine(2, strline)
        FileClose(2)
        MsgBox("Text File has been created successfully " & vbCrLf & " To generate FVU File Click on Validate Button present on Form 24G", MsgBoxStyle.Information)
    End Sub
#End Region
End Class
