' Bulk actions and template import for the Form 144 non-resident transaction screen. Two menu
' handlers collect transaction IDs from column 0 of sprTransDetails_Sheet1, taken from the rows
' that pass the grid's row filter. They issue set-based UPDATEs against the year-specific
' TDSForm144_NonResidentTDSTransaction table and then reload the grid through LoadAllTransaction.
' The import path runs in a fixed order: ImportTabDelimitedFile appends parsed lines to that
' table, GetUnknownDeductee lists imported names and PANs that are missing from the 27Q deductee
' master in a pop-up panel, and btnAddToMaster_Click writes the ticked entries into
' TDS_DeducteeDetails. Table names follow blnIsMySql, bracketed for SQL Server and backtick-quoted
' for MySQL, with strTaxYear as the suffix.
Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks each selected transaction Y when its TDS amount in column 14 is above zero and N
    ''' otherwise, using two UPDATE statements. For example, IDs 5 (column 14 = 120), 6 (0) and 7
    ''' (50) give strTDSDue "5, 7" and strNilTDS "6". An empty list skips its statement.
    ''' </summary>
    Private Sub SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetStatusWhetherTDSHasBeenDepositedDefaultYesToolStripMenuItem.Click
        ' Any runtime error, including a failed cast of the row filter below, jumps to ErrPart.
        ' ErrPart shows Err.Description and resumes at ExitPart.
        On Error GoTo ErrPart
        ' Both combos must have a selection; a SelectedIndex of -1 means nothing is chosen.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSQL As String
        ' The sheet's RowFilter is cast to DefaultRowFilter to get the rows currently filtered in,
        ' so the update covers the rows the user sees after filtering.
        Dim filterSet As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rowFilter As FarPoint.Win.Spread.DefaultRowFilter = filterSet
        Dim rowArray As Integer() = rowFilter.GetIntersectedFilteredInRows
        If MsgBox("Do you want to Update TDS Deposite Status of all record for selected criterion.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim strTDSDue As String = ""
            Dim strNilTDS As String = ""
            Dim strTableName As String

            ' When no array of filtered-in rows is returned, every non-empty grid row is processed
            ' instead.
            If rowArray Is Nothing Then
                For i = 0 To (sprTransDetails_Sheet1.NonEmptyRowCount - 1)
                    ' Val treats a blank or non-numeric TDS cell as 0, which puts that row in the
                    ' N list.
                    If Val(sprTransDetails_Sheet1.Cells(i, 14).Value) > 0 Then
                        'Update TDS as Yes 
                        If strTDSDue = "" Then
                            strTDSDue = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    Else
                        If strNilTDS = "" Then
                            strNilTDS = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strNilTDS = strNilTDS & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                For i = 0 To rowArray.Length - 1
                    If Val(sprTransDetails_Sheet1.Cells(rowArray(i), 14).Value) > 0 Then
                        'Update TDS as Yes 
                        If strTDSDue = "" Then
                            strTDSDue = sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                        Else
                            strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                        End If
                    Else
                        If strNilTDS = "" Then
                            strNilTDS = sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                        Else
                            strNilTDS = strNilTDS & ", " & sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                        End If
                    End If
                Next
            End If

            If blnIsMySql = False Then
                strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
            Else
                strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
            End If
            If strTDSDue <> "" Then
                ' The IDs are joined with commas directly into the IN list, and the update is also
                ' limited to the current assessee number.
                strSQL = "Update " & strTableName & " Set TDSYesNo ='Y' Where AssesseeNo =" & lblAssesseeNo.Text & " And ID IN(" & strTDSDue & ")"
                RunSql(strSQL)
            End If
            If strNilTDS <> "" Then
                strSQL = "Update " & strTableName & " Set TDSYesNo ='N' Where AssesseeNo =" & lblAssesseeNo.Text & " And ID IN(" & strNilTDS & ")"
                RunSql(strSQL)

            End If

            ' Reloading refreshes the grid from the table so that the new Y/N values appear.
            Call LoadAllTransaction(False)
            MsgBox("Whether TDS Deposited Status Updated Successfully.", MsgBoxStyle.OkOnly)
        End If
ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm144_NonSalaryNonResidence : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Blanks DeductionDate for selected transactions that have no TDS. For a Revised return, only
    ''' rows whose column 1 reads Add qualify. For any other return type, every row with column 14
    ''' equal to 0 qualifies.
    ''' </summary>
    Private Sub ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearDateOfDeductionIfTDSIsNotDeductedToolStripMenuItem.Click
        On Error GoTo ErrPart
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want Update TDS Deposite Status", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSQL As String
        Dim filterSet As FarPoint.Win.Spread.HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim rowFilter As FarPoint.Win.Spread.DefaultRowFilter = filterSet
        Dim rowArray As Integer() = rowFilter.GetIntersectedFilteredInRows
        If MsgBox("Do you want to Clear Date of Deduction if TDS is not deducted.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim strTDSDue As String = ""
            If rowArray Is Nothing Then
                For i = 0 To (sprTransDetails_Sheet1.NonEmptyRowCount - 1)
                    If cboReturnType.Text = "Revised" Then
                        ' Column 14 is read through Text here, so an empty cell converts through
                        ' Val to 0 and counts as not deducted.
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(i, 14).Text) = 0 Then
                            If strTDSDue = "" Then
                                strTDSDue = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(i, 14).Text) = 0 Then
                            If strTDSDue = "" Then
                                strTDSDue = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If

                    End If
                Next
            Else
                ' The filtered path applies the same Revised and non-Revised rule, but only to the
                ' filtered-in row indexes.
                For i = 0 To rowArray.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(rowArray(i), 1).Text = "Add" And Val(sprTransDetails_Sheet1.Cells(rowArray(i), 14).Text) = 0 Then
                            If strTDSDue = "" Then
                                strTDSDue = sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                            Else
                                strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                            End If
                        End If
                    Else
                        If Val(sprTransDetails_Sheet1.Cells(rowArray(i), 14).Text) = 0 Then
                            If strTDSDue = "" Then
                                strTDSDue = sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                            Else
                                strTDSDue = strTDSDue & ", " & sprTransDetails_Sheet1.Cells(rowArray(i), 0).Text
                            End If
                        End If
                    End If
                Next
            End If

            If strTDSDue <> "" Then
                If strTDSDue <> "" Then
                    Dim strTableName As String
                    If blnIsMySql = False Then
                        strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                    End If
                    ' The TotalTDS = 0 condition is checked again against the table. A row whose
                    ' grid value is 0 but whose stored TotalTDS is not 0 stays unchanged.
                    ' DeductionDate is set to an empty string, not to NULL.
                    strSQL = "Update " & strTableName & " Set DeductionDate ='' Where AssesseeNo =" & lblAssesseeNo.Text & " And ID IN(" & strTDSDue & ") And TotalTDS = 0"
                    RunSql(strSQL)
                End If
            End If
            ' The reload and the success message run even when no ID qualified and no UPDATE was
            ' sent.
            Call LoadAllTransaction(False)
            MsgBox("Date Deposited Status Updated Successfully.", MsgBoxStyle.OkOnly)
        End If
ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm144_NonSalaryNonResidence : SetStatusWhetherTaxDepositeDefaultYesToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Refuses to run without a quarter, because every imported row is stamped with
    ''' cboQuarter.Text. All three calls run in order even if the file dialog is cancelled, so the
    ''' missing-deductee check still runs on the quarter's existing rows.
    ''' </summary>
    Private Sub ImportForm144TDSTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportForm144TDSTemplate.Click
        If cboQuarter.Text = "" Then
            MsgBox("Please select the Quarter in which you want to Import the data", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        Call ImportTabDelimitedFile()
        Call GetUnknownDeductee()
        Call LoadDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Reads a tab-separated file chosen by the user and turns each data line into a new row of the
    ''' year's non-resident transaction table, filling fields by position from 3 to 27 of the split
    ''' line. All rows are saved in one UpdateDataSet call after the last line, so an exception
    ''' partway through the file saves nothing. Once the file has been opened, the Finally block
    ''' closes it whatever happens.
    ''' </summary>
    Private Sub ImportTabDelimitedFile()
        Dim strPathName As String
        Dim strLineOfText As String
        Dim fileOrDir As Long
        Dim strRow(100) As String
        Dim ObjFileStream As IO.StreamReader
        Dim openFD As New OpenFileDialog()
        Dim strSQL As String
        Dim strTableName As String

        openFD.Filter = "TDS Tab Delimited Files (*.txt)| *.txt"
        openFD.FilterIndex = 1
        If openFD.ShowDialog() = DialogResult.Cancel Then Exit Sub

        strPathName = openFD.FileName
        ObjFileStream = IO.File.OpenText(openFD.FileName)
        Try

        'Create a new DataTable.
        Dim dtImportTDS As New DataTable

        Call CheckDatabaseConnection()
        Call CheckNonResidentTDSTable("")

        If blnIsMySql = False Then
            strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If
        ' Selecting by ID -1 gives dtImportTDS the table's column layout for NewRow. The same
        ' statement is passed to UpdateDataSet later to save the added rows.
        strSQL = "Select * From " & strTableName & " Where ID =-1"

        dtImportTDS = GetTable(strSQL)

        Do While Not ObjFileStream.EndOfStream
            strLineOfText = ObjFileStream.ReadLine

            ' Blank lines are skipped. So are the first three lines, because fileOrDir is still 0,
            ' 1 or 2 for them. The fourth line is the first data row and shows as record 1 in the
            ' status label (3 - 2).
            If strLineOfText.Trim <> "" And fileOrDir >= 3 Then
                Dim AmntPaid As Double = 0
                Dim TDSSec194NF20L As Double = 0
                Dim TransactionHead As String = ""
                Dim blnIsTransactionHead As Boolean = False

                ' Split sizes strRow to the line's field count. A line with fewer than 28 fields
                ' throws on the higher indexes and ends the import before anything is saved.
                strRow = Split(strLineOfText, vbTab)
                ' DoEvents lets the status label repaint while a long file is being read.
                Application.DoEvents()
                lblStatus.Text = "Importing TDS Record :" & CStr(fileOrDir - 2)

                Dim rowImportTDS As DataRow = dtImportTDS.NewRow
                'Import TDS Details
                rowImportTDS.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                rowImportTDS.Item("Quarter") = cboQuarter.Text
                rowImportTDS.Item("ReturnType") = cboReturnType.Text
                ' Double quotes wrapping a field are stripped by trimming the quote character.
                ' Fields that are not trimmed, such as TIN and ContactNo, keep any quotes they
                ' contain.
                rowImportTDS.Item("PAN") = strRow(3).Trim(CChar("""")) 'PAN
                ' The placeholder PANs and an empty PAN leave DeducteeStatus blank. Otherwise the
                ' fourth character picks the status: a fourth letter P gives Individual and C
                ' gives Private Company. G and any unlisted letter also give blank.
                Select Case strRow(3).Trim(CChar(""""))
                    Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL", ""
                        rowImportTDS.Item("DeducteeStatus") = ""
                    Case Else
                        Select Case Mid(strRow(3).Trim(CChar("""")), 4, 1)
                            Case "A"
                                rowImportTDS.Item("DeducteeStatus") = "AOP" 'Deductee Status
                            Case "B"
                                rowImportTDS.Item("DeducteeStatus") = "BOI" 'Deductee Status
                            Case "C"
                                rowImportTDS.Item("DeducteeStatus") = "Private Company" 'Deductee Status
                            Case "F"
                                rowImportTDS.Item("DeducteeStatus") = "Firm" 'Deductee Status
                            Case "G"
                                rowImportTDS.Item("DeducteeStatus") = "" 'Deductee Status
                            Case "H"
                                rowImportTDS.Item("DeducteeStatus") = "HUF" 'Deductee Status
                            Case "L"
                                rowImportTDS.Item("DeducteeStatus") = "Local Authority" 'Deductee Status
                            Case "J"
                                rowImportTDS.Item("DeducteeStatus") = "Artificial Juridical Person" 'Deductee Status
                            Case "P"
                                rowImportTDS.Item("DeducteeStatus") = "Individual" 'Deductee Status
                            Case "T"
                                rowImportTDS.Item("DeducteeStatus") = "AOP (Trusts)" 'Deductee Status
                            Case Else
                                rowImportTDS.Item("DeducteeStatus") = ""
                        End Select
                End Select

                rowImportTDS.Item("DeducteeName") = strRow(4).Trim(CChar("""")) 'Deductee Name

                ' TIN is written only when its field is non-empty; otherwise the column keeps its
                ' default.
                If strRow(5).Length > 0 Then
                    rowImportTDS.Item("TIN") = strRow(5) 'TIN
                End If
                rowImportTDS.Item("Address") = strRow(6).Trim(CChar("""")) 'Address
                rowImportTDS.Item("EmailID") = strRow(7).Trim(CChar("""")) 'EmailID
                rowImportTDS.Item("ContactNo") = strRow(8) 'ContactNo
                ' Only the text before the first hyphen is kept, so a field such as 01-XYZ stores
                ' 01.
                rowImportTDS.Item("DeducteeCode") = strRow(9).Trim(CChar("""")).Split(CChar("-"))(0) 'Deductee Code
                ' The first four characters of field 10 are taken as the section code, so the
                ' field needs at least four characters or Substring throws. The code is looked up
                ' in column 3 of sprCustomize_Sheet1. When no row matches, TDSSection,
                ' NatureOfPayment and ReturnSecCode stay unset.
                TransactionHead = strRow(10).Trim(CChar("""")).Substring(0, 4).Trim
                For j As Int16 = 0 To sprCustomize_Sheet1.NonEmptyRowCount - 1
                    If TransactionHead = sprCustomize_Sheet1.Cells(j, 3).Text Then
                        rowImportTDS.Item("TDSSection") = TransactionHead
                        rowImportTDS.Item("NatureOfPayment") = TransactionHead & "-" & sprCustomize_Sheet1.Cells(j, 2).Text
                        rowImportTDS.Item("ReturnSecCode") = TransactionHead
                        Exit For
                    End If
                Next

                ' The first two characters of field 11 are passed to DecodeNatureOfRemitance; a
                ' shorter field throws.
                rowImportTDS.Item("NatureOfRemittance") = DecodeNatureOfRemitance(strRow(11).Trim(CChar("""")).Substring(0, 2).Trim) 'NatureOfRemittance
                rowImportTDS.Item("Country") = strRow(12).Trim(CChar("""")) 'Country
                ' Any value starting with Y counts as opting out. Everything else, including an
                ' empty field, stores N.
                If strRow(13).Trim(CChar("""")).StartsWith("Y") Then
                    rowImportTDS.Item("TaxOptOut115BAC") = "Y" 'TAxOptOut115BAC
                Else
                    rowImportTDS.Item("TaxOptOut115BAC") = "N" 'TAxOptOut115BAC
                End If

                ' A date that IsDate rejects is left unset rather than stored.
                If IsDate(strRow(14)) = True Then
                    rowImportTDS.Item("PaymentDate") = strRow(14) 'PaymentDate
                End If
                rowImportTDS.Item("AmountPaid") = Val(strRow(15)) 'AmountPaid
                rowImportTDS.Item("GrossingUp") = strRow(16).Trim(CChar("""")) 'GrossingUp
                rowImportTDS.Item("AmtSec194N") = Val(strRow(17)) 'AmtSec194N
                rowImportTDS.Item("AmtSec194NF20L") = Val(strRow(18)) 'AmtSec194NF20L
                rowImportTDS.Item("TDS") = Val(strRow(19)) 'TDS
                rowImportTDS.Item("TotalTDS") = Val(strRow(20)) 'TotalTDS
                If IsDate(strRow(21)) = True Then
                    rowImportTDS.Item("DeductionDate") = strRow(21) 'DeductionDate
                End If
                rowImportTDS.Item("Rate") = Val(strRow(22)) 'Rate
                ' ManualRate starts out equal to Rate, read from the same field.
                rowImportTDS.Item("ManualRate") = Val(strRow(22)) 'Rate

                ' A leading A or B before a hyphen is expanded to its full label, so A-anything
                ' stores A-Income Tax Act. Any other value is stored as given, with the quotes
                ' removed.
                Select Case strRow(23).Trim(CChar("""")).Split(CChar("-"))(0).Trim
                    Case = "A"
                        rowImportTDS.Item("RateAsPer") = "A-Income Tax Act"
                    Case = "B"
                        rowImportTDS.Item("RateAsPer") = "B-DTAA"
                    Case Else
                        rowImportTDS.Item("RateAsPer") = strRow(23).ToString.Trim(CChar(""""))
                End Select


                rowImportTDS.Item("AckNo15CA") = strRow(24).Trim(CChar(""""))
                ' Only the first character of the reason field is stored.
                rowImportTDS.Item("ReasonForDeduction") = Mid(strRow(25).Trim(CChar("""")), 1, 1).Trim
                rowImportTDS.Item("CertNo") = strRow(26).Trim(CChar("""")) 'CertNo197
                rowImportTDS.Item("TDSYesNo") = IIf(strRow(27).Trim(CChar("""")).StartsWith("Y"), "Y", "N") 'TDS as Yes/No
                ' The net amount is AmountPaid minus TotalTDS, both converted through Val. For
                ' example, 10000 paid with 1000 total TDS stores 9000.
                rowImportTDS.Item("AmtAfterTDS") = Val(strRow(15)) - Val(strRow(20))
                ' Every imported row is marked Non-Resident and stamped with the current branch,
                ' quarter and return type.
                rowImportTDS.Item("ResStatus") = "Non-Resident"
                rowImportTDS.Item("Branch") = cboBranch.Text
                dtImportTDS.Rows.Add(rowImportTDS)


            End If
            ' The counter advances for every line read, blank or not, so the three-line skip
            ' applies to physical lines.
            fileOrDir = fileOrDir + 1
        Loop
        'Update in database table

        UpdateDataSet(strSQL, dtImportTDS)

        ' The label reports how many rows were added to dtImportTDS.
        lblStatus.Text = "Imported TCS Record :" & dtImportTDS.Rows.Count.ToString
        MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")
        Finally
            ObjFileStream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the distinct Branch, name, PAN and status combinations from the current quarter and
    ''' return type whose name and PAN are both absent from the assessee's 27Q deductees in
    ''' TDS_DeducteeDetails. Both comparisons ignore case. A row whose name already exists in the
    ''' master under another PAN is not listed.
    ''' </summary>
    Private Sub GetUnknownDeductee()
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim r As Long
        Dim strSplit(3) As String
        Dim strSQL As String
        Dim strTableName As String

        Call CheckDatabaseConnection()
        Call CheckNonResidentTDSTable("")

        If blnIsMySql = False Then
            strTableName = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            strTableName = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If

        strSQL = "Select Distinct Branch, DeducteeName, PAN, DeducteeStatus" _
               & " From " & strTableName _
               & "  Where AssesseeNo = " & lblAssesseeNo.Text & "  And Quarter='" & cboQuarter.Text.Replace("'", "''") & "'  And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' " _
               & " And Upper(DeducteeName) Not IN ( Select Upper(DeducteeName) From TDS_DeducteeDetails " _
               & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo ='27Q') " _
               & " And Upper(PAN) Not IN( Select Upper(PAN) From TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo ='27Q')"

        dt = GetTable(strSQL)

        sprMissingDeductee_Sheet1.RowCount = 0
        ' The sheet is sized to the result count up front. The growth check below still adds one
        ' extra row when the last record is written, which leaves the same single spare row kept
        ' by the challan loader.
        sprMissingDeductee_Sheet1.RowCount = dt.Rows.Count

        For r = 0 To dt.Rows.Count - 1
            dr = dt.Rows(CInt(r))
            If r >= sprMissingDeductee_Sheet1.RowCount - 1 Then
                sprMissingDeductee_Sheet1.RowCount = sprMissingDeductee_Sheet1.RowCount + 1
            End If
            ' Every listed deductee starts ticked in column 0, so Add to Master adds all of them
            ' unless the user unticks some.
            sprMissingDeductee_Sheet1.Cells(CInt(r), 0).Value = True
            sprMissingDeductee_Sheet1.Cells(CInt(r), 1).Text = IIf(IsDBNull(dr.Item("Branch")) = True, "", dr.Item("Branch"))
            sprMissingDeductee_Sheet1.Cells(CInt(r), 2).Text = IIf(IsDBNull(dr.Item("DeducteeName")) = True, "", dr.Item("DeducteeName"))
            sprMissingDeductee_Sheet1.Cells(CInt(r), 3).Text = IIf(IsDBNull(dr.Item("PAN")) = True, "", dr.Item("PAN"))
            sprMissingDeductee_Sheet1.Cells(CInt(r), 4).Text = IIf(IsDBNull(dr.Item("DeducteeStatus")) = True, "", dr.Item("DeducteeStatus"))
        Next
        ' The panel appears only when at least one deductee is missing, and it is placed at a
        ' fixed position and size.
        If sprMissingDeductee_Sheet1.NonEmptyRowCount > 0 Then
            grpAddToMaster.Visible = True
            grpAddToMaster.BringToFront()
            grpAddToMaster.Left = 203
            grpAddToMaster.Top = 35
            grpAddToMaster.Width = 759
            grpAddToMaster.Height = 412
        End If

    End Sub

    ''' <summary>
    ''' Writes one TDS_DeducteeDetails row for each ticked line of the missing-deductee sheet.
    ''' Branch, name, PAN and status come from columns 1 to 4, and the other text fields are filled
    ''' with empty strings. ResStatus is set to Non-Resident and FormNo to 27Q, which matches the
    ''' filter that GetUnknownDeductee checks against.
    ''' </summary>
    Private Sub btnAddToMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.Click
        Dim dtDeducteeMaster As New DataTable
        Dim drDeducteeMaster As DataRow
        Dim strSQL As String

        Call CheckDatabaseConnection()
        ' The select on a fixed PAN supplies the table's columns for NewRow. UpdateDataSet reuses
        ' the same statement to insert the new rows.
        strSQL = "Select * From TDS_DeducteeDetails  " _
                 & "  Where AssesseeNo = " & lblAssesseeNo.Text & " And PAN = '1234567890'"
        dtDeducteeMaster = GetTable(strSQL)
        'Import Deductee's Details into database
        For i = 0 To sprMissingDeductee_Sheet1.NonEmptyRowCount - 1
            ' Only rows whose checkbox value is True are added; unticked rows are skipped.
            If sprMissingDeductee_Sheet1.Cells(i, 0).Value = True Then
                drDeducteeMaster = dtDeducteeMaster.NewRow
                drDeducteeMaster.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                drDeducteeMaster.Item("PANVerified") = 0
                drDeducteeMaster.Item("Branch") = sprMissingDeductee_Sheet1.Cells(i, 1).Text
                drDeducteeMaster.Item("DeducteeID") = ""
                drDeducteeMaster.Item("DeducteeName") = sprMissingDeductee_Sheet1.Cells(i, 2).Text
                drDeducteeMaster.Item("PAN") = sprMissingDeductee_Sheet1.Cells(i, 3).Text
                drDeducteeMaster.Item("Status") = sprMissingDeductee_Sheet1.Cells(i, 4).Text
                drDeducteeMaster.Item("Address1") = ""
                drDeducteeMaster.Item("Address2") = ""
                drDeducteeMaster.Item("Address3") = ""
                drDeducteeMaster.Item("Pin") = ""
                drDeducteeMaster.Item("DOB") = ""
                drDeducteeMaster.Item("Sex") = ""
                drDeducteeMaster.Item("Designation") = ""
                drDeducteeMaster.Item("JoiningDate") = ""
                drDeducteeMaster.Item("LeavingDate") = ""
                drDeducteeMaster.Item("ResStatus") = "Non-Resident"
                drDeducteeMaster.Item("FormNo") = "27Q"
                dtDeducteeMaster.Rows.Add(drDeducteeMaster)
            End If
        Next
        ' All ticked rows are saved in a single UpdateDataSet call.
        UpdateDataSet(strSQL, dtDeducteeMaster)
        MsgBox("Added to Master Successfully", MsgBoxStyle.Information)
        grpAddToMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Hides the panel without writing anything.
    ''' </summary>
    Private Sub btnCancelAddToMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.Click
        grpAddToMaster.Visible = False
    End Sub

    ''' <summary>
    ''' Hover and leave swap the button's background between the Image and the BackgroundImage of
    ''' the button on frmAssesseeIndex.
    ''' </summary>
    Private Sub btnAddToMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseHover
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAddToMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddToMaster.MouseLeave
        btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Copies the bundled Excel template from the Reports folder under the startup path to a
    ''' location the user picks, overwriting any file of the same name there. If the template is not
    ''' installed, it opens a download address through the shell instead.
    ''' </summary>
    Private Sub SaveForm144TDSTemplateFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveForm144TDSTemplateFileToolStripMenuItem.Click
        Dim sourcePath As String = Application.StartupPath & "\Reports\FormNo144_27Q.xlsx"
        If System.IO.File.Exists(sourcePath) Then
            Using saveFileDialog As New SaveFileDialog()
                saveFileDialog.Filter = "Excel Files (*.xlsx)|*.xlsx"
                saveFileDialog.FileName = "FormNo144_27Q.xlsx"
                If saveFileDialog.ShowDialog() = DialogResult.OK Then
                    System.IO.File.Copy(sourcePath, saveFileDialog.FileName, True)
                    ShowMessage("File saved successfully.")
                End If
            End Using
        Else
            System.Diagnostics.Process.Start("https://products.vendor.example/Temp/TDSTemplatesTY2026.zip")
        End If

    End Sub
End Class
