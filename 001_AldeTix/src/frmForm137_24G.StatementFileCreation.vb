' Builds the caret-delimited Form 137/24G text return when the create-file button is pressed. The
' handler first applies licensing gates, then saves the form and recounts DDOs. For an original
' return it writes one FH line, one BH line and one TD line per filled row of the DDO grid. All
' lines go to file number 2, numbered by the running counter lnLineNumber. The BH totals per
' deduction nature come from a grouped database query, while TD lines read the grid cells
' directly. Revised returns go through the same save dialog and are then handed to the correction
' or cancellation writer.
Imports AldeTix.Connect
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.IO
Imports System.Drawing.Text
Imports System.Net.Mail
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.DocIO
Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    Private Sub btnCreateFile_Click(sender As Object, e As EventArgs) Handles btnCreateFile.Click
        ' Licensing checks run in this order, and each failing check shows a message and leaves
        ' before anything is saved or written.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Contoso Softworks Pvt Ltd 0000-0000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        If LicenseType = License_Type.LIC_VERSION Then
            ' A licensed install must contain the selected financial year text in LicenseFY,
            ' tested as a plain substring match.
            If Not LicenseFY.Contains(lblFY.Text) Then
                MsgBox("TaxPro e-TDS License for F.Y. " & lblFY.Text & " not found in your licensing", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Client machines can generate the file only with a licensed version; blnETDSStandard only
        ' chooses which message text is shown.
        If blnClient = True And LicenseType <> License_Type.LIC_VERSION Then
            If blnETDSStandard Then
                MsgBox("E-TDS File Generation Not allowed From Client Machine. This is Free Version of TaxPro e-TDS, for this feature please Contact to Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
            Else
                MsgBox("E-TDS File Generation Not allowed From Client Machine. Contact Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
            End If
            Exit Sub
        End If

        If LicenseType <> License_Type.LIC_VERSION And cboReturnType.Text = "Revised" Then
            If blnETDSStandard Then
                MsgBox("Revsed E-TDS File Generation Not allowed. This is Free Version of TaxPro e-TDS, for this feature please Contact to Contact Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
            Else
                MsgBox("Revsed E-TDS File Generation Not allowed in Demo Version. Contact Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
            End If
            Exit Sub
        End If

        ' Unlicensed installs are capped at 10 non-empty rows in the DDO grid, so 11 rows stops
        ' here.
        If LicenseType <> License_Type.LIC_VERSION Then
            If sprDDODetails_Sheet1.NonEmptyRowCount > 10 Then
                If blnETDSStandard Then
                    MsgBox("E-TDS File Generation Not allowed for more than 10 entries of DDO wise details of Transfer vouchers. This is Free Version of TaxPro e-TDS, for this feature please Contact to Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
                Else
                    MsgBox("E-TDS File Generation Not allowed for more than 10 entries of DDO wise details of Transfer vouchers. Contact Contoso Softworks Pvt Ltd- 0000-0000000", MsgBoxStyle.Information)
                End If
                Exit Sub
            End If
        End If

        ' Saving and recounting happen before the return type is checked, so they still run when a
        ' revised return lacks its correction type and the handler exits at the next check. A
        ' return type that is neither Original nor Revised writes nothing.
        btnSave_Click(sender, e)
        CountDistinctDDO()
        If cboReturnType.Text = "Revised" And cboCorrectionType.Text = "" Then
            MsgBox("Select the Type of Correction for the Revised Return", MsgBoxStyle.Information)
            Exit Sub
        ElseIf cboReturnType.Text = "Original" Then
            ' A False result from the dialog aborts before any line is printed. The suggested name
            ' joins the accountant name and the month code.
            If OpenSaveDialog(txtAccountantName.Text & MonthCode(cboMonth.Text), "137") = False Then Exit Sub
            ' lnLineNumber numbers every record of the file starting at 1 and is raised by one
            ' after each record is printed.
            lnLineNumber = 1

            Dim lsData As String = ""

            ' FH record: line number, form F137, today's date as ddMMyyyy, O, then D, the AIN and
            ' fixed trailing fields.
            lsData = lsData & CStr(lnLineNumber) & "^"
            lsData = lsData & "FH^F137^" & Date.Now.ToString("ddMMyyyy") & "^O^"
            lsData = lsData & "D^"
            lsData = lsData & txtAIN.Text & "^"
            lsData = lsData & "1^^^^^^^"
            PrintLine(2, lsData)

            lsData = ""
            lnLineNumber = lnLineNumber + 1
            lsData = lsData & CStr(lnLineNumber) & "^"
            ' In the BH record, empty fields are kept as consecutive carets so that every value
            ' stays at its fixed position.
            lsData = lsData & "BH^1^^"
            lsData = lsData & txtAIN.Text & "^^"
            lsData = lsData & txtAccountantName.Text & "^"
            lsData = lsData & txtAddress1.Text & "^"
            lsData = lsData & txtAddress2.Text & "^"
            lsData = lsData & txtAddress3.Text & "^"
            lsData = lsData & txtAddress4.Text & "^"
            lsData = lsData & txtCity.Text & "^"
            lsData = lsData & EncodeState(cboState.Text) & "^"
            lsData = lsData & txtPIN.Text & "^"
            lsData = lsData & txtAOSTD.Text & "^"
            lsData = lsData & txtAOPhone.Text & "^"
            lsData = lsData & txtEmail.Text & "^"
            lsData = lsData & "^"
            lsData = lsData & txtPRDesignation.Text & "^"
            ' The year comes from the first four characters of the financial year label, so
            ' "2023-24" gives 2023. Non-numeric text gives 0 through Val.
            lsData = lsData & Val(Microsoft.VisualBasic.Left(lblFY.Text, 4)) & "^^"
            ' Category index 0 writes A and index 1 writes S. No selection or any other index
            ' leaves the field empty.
            Select Case cboCategory.SelectedIndex
                Case 0
                    lsData = lsData & "A^"
                Case 1
                    lsData = lsData & "S^"
                Case Else
                    lsData = lsData & "^"
            End Select
            lsData = lsData & "^^^^^"
            lsData = lsData & txtNoOfItem5.Text & "^"
            lsData = lsData & txtTotalTDSReported.Text & "^^^^^"
            lsData = lsData & MonthCode(cboMonth.Text) & "^"
            lsData = lsData & txtPRAddress1.Text & "^"
            lsData = lsData & txtPRAddress2.Text & "^"
            lsData = lsData & txtPRAddress3.Text & "^"
            lsData = lsData & txtPRAddress4.Text & "^"
            lsData = lsData & txtPRCity.Text & "^"
            lsData = lsData & EncodeState(cboPRState.Text) & "^"
            lsData = lsData & txtPRPin.Text & "^"
            lsData = lsData & txtPRSTD.Text & "^"
            lsData = lsData & txtPRPhone.Text & "^"
            lsData = lsData & txtPREmail.Text & "^"
            lsData = lsData & txtPRMobileNo.Text & "^"
            ' An empty country selection writes the fixed code 113 instead of an empty field. The
            ' same rule is applied to the responsible person's country further down.
            If String.IsNullOrEmpty(CboAOCountry.Text) = False Then
                lsData = lsData & EncodeCountryName(CboAOCountry.Text) & "^"
            Else
                lsData = lsData & "113^"
            End If
            If cboDeductorState.SelectedIndex = -1 Then
                lsData = lsData & "^"
            Else
                lsData = lsData & EncodeState(cboDeductorState.Text) & "^"
            End If
            If cboMinistry.SelectedIndex = -1 Then
                lsData = lsData & "^"
            Else
                ' The ministry code is the one-based list position prefixed with 0, so index 2
                ' gives "03".
                lsData = lsData & "0" & cboMinistry.SelectedIndex + 1 & "^"
            End If
            If cboSubMinistry.SelectedIndex = -1 Then
                lsData = lsData & "^"
            Else
                lsData = lsData + GetSubMinistryCode(cboSubMinistry.Text) + "^"
            End If
            lsData = lsData & txtSubMinistryNameOther.Text & "^"

            Dim i26QCount As Long = 0
            Dim i24QCount As Long = 0
            Dim i27QCount As Long = 0
            Dim i27EQCount As Long = 0

            Dim d26QTax As Double = 0
            Dim d24QTax As Double = 0
            Dim d27QTax As Double = 0
            Dim d27EQTax As Double = 0
            Dim d26QRemitted As Double = 0
            Dim d24QRemitted As Double = 0
            Dim d27QRemitted As Double = 0
            Dim d27EQRemitted As Double = 0

            ' Returns one row per nature of deduction for this assessee, year and month, with its
            ' count and sums. Single quotes in the year and month text are doubled for the SQL
            ' literal.
            Dim strSQL As String = "Select NatureOfDeduction,Count(*) as TransactionCount,Sum(TaxDeducted) as TaxDeducted, Sum(TDSRemitted) as TDSRemitted From TDS_Form137_24GDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & lblFY.Text.Replace("'", "''") & "' And MonthName='" & cboMonth.Text.Replace("'", "''") & "'  Group By NatureOfDeduction"
            Dim dt As DataTable = GetTable(strSQL)
            ' Only the four listed nature strings are picked up. Any other group is ignored, and a
            ' nature with no rows keeps a count and amounts of zero.
            For i As Integer = 0 To dt.Rows.Count - 1
                Select Case dt.Rows(i).Item("NatureOfDeduction").ToString

                    Case "Form 138 (Salary - 24Q)"
                        ' Val on the text form yields 0 when a sum comes back as DBNull, because
                        ' its text is empty.
                        i24QCount = Val(dt.Rows(i).Item("TransactionCount").ToString)
                        d24QTax = Val(dt.Rows(i).Item("TaxDeducted").ToString)
                        d24QRemitted = Val(dt.Rows(i).Item("TDSRemitted").ToString)
                    Case "Form 140 (Non-Salary - 26Q)"
                        i26QCount = Val(dt.Rows(i).Item("TransactionCount").ToString)
                        d26QTax = Val(dt.Rows(i).Item("TaxDeducted").ToString)
                        d26QRemitted = Val(dt.Rows(i).Item("TDSRemitted").ToString)

                    Case "Form 144 (Non-Resident - 27Q)"
                        i27QCount = Val(dt.Rows(i).Item("TransactionCount").ToString)
                        d27QTax = Val(dt.Rows(i).Item("TaxDeducted").ToString)
                        d27QRemitted = Val(dt.Rows(i).Item("TDSRemitted").ToString)

                    Case "Form 143 (TCS - 27EQ)"
                        i27EQCount = Val(dt.Rows(i).Item("TransactionCount").ToString)
                        d27EQTax = Val(dt.Rows(i).Item("TaxDeducted").ToString)
                        d27EQRemitted = Val(dt.Rows(i).Item("TDSRemitted").ToString)
                End Select
            Next

            ' Fields follow the fixed order 24Q, 26Q, 27Q, 27EQ, each written as count, tax
            ' deducted and tax remitted.
            lsData = lsData & i24QCount & "^"
            ' FormatNumber with two decimals, a leading zero and no digit grouping turns 1234.5
            ' into "1234.50" and 0.5 into "0.50". Negatives get a minus sign, not parentheses.
            lsData = lsData & FormatNumber(d24QTax, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & FormatNumber(d24QRemitted, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & i26QCount & "^"
            lsData = lsData & FormatNumber(d26QTax, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & FormatNumber(d26QRemitted, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & i27QCount & "^"
            lsData = lsData & FormatNumber(d27QTax, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & FormatNumber(d27QRemitted, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & i27EQCount & "^"
            lsData = lsData & FormatNumber(d27EQTax, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & FormatNumber(d27EQRemitted, 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & "^"
            lsData = lsData & txtCountOfDDO.Text & "^"
            ' Val turns an empty or non-numeric total into 0, so the field is written as "0.00".
            lsData = lsData & FormatNumber(Val(txtTotalTDSRemitted.Text), 2, TriState.True, TriState.False, TriState.False) & "^"
            lsData = lsData & txtDDOAdded.Text & "^"
            lsData = lsData & txtDDOUpdated.Text & "^"
            lsData = lsData & txtDDODeleted.Text & "^^^^"
            lsData = lsData & msktxtAOTAN.Text.Trim & "^"
            lsData = lsData & msktxtSplTAN.Text.Trim & "^"
            lsData = lsData & txtAGCode.Text.Trim & "^^"
            lsData = lsData & txtPRFName.Text.Trim & "^"
            lsData = lsData & txtPRMName.Text.Trim & "^"
            lsData = lsData & txtPRName.Text.Trim & "^"
            If String.IsNullOrEmpty(CboPRCountry.Text) = False Then
                lsData = lsData & EncodeCountryName(CboPRCountry.Text) & "^"
            Else
                lsData = lsData & "113^"
            End If

            PrintLine(2, lsData)

            ' After the BH record the counter moves on, so the first TD line gets number 3.
            lnLineNumber = lnLineNumber + 1
            ' One TD record is written per non-empty grid row. Its fifth field is the row serial
            ' starting at 1, which is kept separate from the file line number.
            For i As Integer = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                lsData = ""
                lsData = lsData & CStr(lnLineNumber) & "^"
                lsData = lsData & "TD^1^^"
                lsData = lsData & CStr(i + 1) & "^^"
                ' Grid column 4 is written in upper case and column 5 as entered. Columns 14 and
                ' 15 hold amounts and are formatted like the BH totals.
                lsData = lsData & sprDDODetails_Sheet1.Cells(i, 4).Text.ToUpper & "^"
                lsData = lsData & sprDDODetails_Sheet1.Cells(i, 5).Text & "^"
                lsData = lsData & "^^^^^^^"
                lsData = lsData & FormatNumber(Val(sprDDODetails_Sheet1.Cells(i, 14).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                ' Column 0 holds the nature text and is mapped to its short form code. Unknown
                ' text leaves the field empty so the field count is unchanged.
                Select Case sprDDODetails_Sheet1.Cells(i, 0).Text
                    Case "Form 138 (Salary - 24Q)"
                        lsData = lsData & "F138^"
                    Case "Form 140 (Non-Salary - 26Q)"
                        lsData = lsData & "F140^"
                    Case "Form 144 (Non-Resident - 27Q)"
                        lsData = lsData & "F144^"
                    Case "Form 143 (TCS - 27EQ)"
                        lsData = lsData & "F143^"
                    Case Else
                        lsData = lsData & "^"
                End Select
                lsData = lsData & sprDDODetails_Sheet1.Cells(i, 2).Text & "^"
                lsData = lsData & sprDDODetails_Sheet1.Cells(i, 3).Text & "^"
                lsData = lsData & "^"
                lsData = lsData & FormatNumber(Val(sprDDODetails_Sheet1.Cells(i, 15).Value), 2, TriState.True, TriState.False, TriState.False) & "^"
                lsData = lsData & "^"
                ' Only the first character of column 1 is written, followed by the empty trailing
                ' fields of the record.
                lsData = lsData & Microsoft.VisualBasic.Left(sprDDODetails_Sheet1.Cells(i, 1).Text, 1) & "^^^^^^^^^^"
                PrintLine(2, lsData)
                lnLineNumber = lnLineNumber + 1
            Next

            ' File number 2 is closed only after the last TD line, so every record is written
            ' before the success message appears.
            FileClose(2)
            MsgBox("Text File has been created successfully " & vbCrLf & " To generate FVU File Click on Validate Button present on Form 137", MsgBoxStyle.Information)
        ElseIf cboReturnType.Text = "Revised" Then
            If OpenSaveDialog(txtAccountantName.Text & MonthCode(cboMonth.Text), "137") = False Then Exit Sub
            ' Correction type index 0 builds a correction file and index 1 a cancellation file.
            ' Any other index writes nothing after the dialog.
            If cboCorrectionType.SelectedIndex = 0 Then
                PrepareCorrectionFile()
            ElseIf cboCorrectionType.SelectedIndex = 1 Then
                PrepareCancelationFile()
            End If
        End If
    End Sub

End Class
