' Saves imported non-salary TDS rows for the current assessee, quarter and return type, finds
' imported deductees absent from the 26Q deductee master, and rewrites full section numbers into
' short return section codes. Each database method first calls DataGateway.CheckDatabaseConnection
' and CheckTDSNonSalaryTDSTransactionTable, then builds a per-year table name from lblFY, quoted
' for SQL Server or MySQL according to TaxPro_TDS.blnIsMySql. GetUnknownDeductee fills
' sprMissingDeductee_Sheet1 and shows grpAddToMaster, btnAddToMaster_Click writes the ticked rows
' of that grid to TDS_DeducteeDetails, and cancel only hides the panel. Each routine's error
' handler shows a message box and leaves without saving.
Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists each distinct Branch, name, PAN and status combination whose upper-cased name and
    ''' upper-cased PAN are both absent from the assessee's 26Q master, so a row whose PAN is
    ''' already known is not listed even under a new name.
    ''' </summary>
    Private Sub GetUnknownDeductee()
        On Error GoTo Err_Handler

        Dim i As Long
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim str(3) As String
        Dim sSql As String
        Dim sTable As String

        Call DataGateway.CheckDatabaseConnection
        Call CheckTDSNonSalaryTDSTransactionTable("")

        ' The financial year forms part of the table name, so each year has its own table;
        ' brackets or backticks keep the name quoted for the engine in use.
        If TaxPro_TDS.blnIsMySql = False Then
            sTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            sTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        Call DataGateway.CheckDatabaseConnection
        ' Apostrophes in quarter and return type are doubled so they stay inside the SQL literals;
        ' Val turns non-numeric assessee text into 0.
        sSql = "Select Distinct Branch, DeducteeName, PAN, DeducteeStatus From " & sTable & " " &
            " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " " &
            " And Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' " &
            " And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' " &
            " And Upper(DeducteeName) Not IN ( Select Upper(DeducteeName) From TDS_DeducteeDetails " &
            " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='26Q') " &
            " And Upper(PAN) Not IN( Select Upper(PAN) From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='26Q')"

        dt = Connect.GetTable(sSql)

        ' Setting the count to 0 first drops results left from an earlier run before the grid is
        ' resized to the new result count.
        sprMissingDeductee_Sheet1.RowCount = 0
        sprMissingDeductee_Sheet1.RowCount = dt.Rows.Count

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)

            ' RowCount already equals the result count, so this is true only at the last index and
            ' adds one trailing blank row; for 3 results the grid ends with 4 rows.
            If Not i < sprMissingDeductee_Sheet1.RowCount - 1 Then
                sprMissingDeductee_Sheet1.RowCount = sprMissingDeductee_Sheet1.RowCount + 1
            End If

            ' Column 0 is ticked by default so every listed deductee is added unless the user
            ' unticks it; btnAddToMaster_Click reads this cell.
            sprMissingDeductee_Sheet1.Cells(i, 0).Value = True
            ' Null database values are shown as empty text.
            sprMissingDeductee_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr("Branch")) = True, "", dr("Branch"))
            sprMissingDeductee_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr("DeducteeName")) = True, "", dr("DeducteeName"))
            sprMissingDeductee_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr("PAN")) = True, "", dr("PAN"))
            sprMissingDeductee_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dr("DeducteeStatus")) = True, "", dr("DeducteeStatus"))
        Next i

        ' NonEmptyRowCount ignores the trailing blank row, so the panel opens only when at least
        ' one missing deductee was found, at a fixed position and size.
        If sprMissingDeductee_Sheet1.NonEmptyRowCount > 0 Then
            grpAddToMaster.Visible = True
            grpAddToMaster.BringToFront()
            grpAddToMaster.Left = 203
            grpAddToMaster.Top = 35
            grpAddToMaster.Width = 759
            grpAddToMaster.Height = 412
        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : GetUnknownDeductee " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Rewrites full section numbers still stored in ReturnSecCode into three-character return
    ''' codes for every row of the assessee in the year table, across all quarters and return types,
    ''' then saves the rows back.
    ''' </summary>
    Private Sub UpdateTDSReturnSectionCode()
        On Error GoTo Err_Handler

        Dim i As Integer
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim str(3) As String
        Dim sSql As String
        Dim sTable As String
        Dim sReturnSecCode As String

        Call DataGateway.CheckDatabaseConnection
        Call CheckTDSNonSalaryTDSTransactionTable("")
        sReturnSecCode = ""

        If TaxPro_TDS.blnIsMySql = False Then
            sTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            sTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        ' Only rows whose code is still a full section number are loaded, so a second run finds
        ' nothing left to change; this IN list and the Select Case below cover the same codes.
        sSql = "Select ID,NatureOfPayment,ReturnSecCode From " & sTable &
            " Where AssesseeNo=" & Val(lblAssesseeNo.Text) &
            " And ReturnSecCode IN('194A','194B','194BB','194C','194D','194EE','194F','194G','194H','194I','194I(a)','194I(b)','194J','194J(a)','194J(b)','194LA','194LBA','194DA','192A','194LBB','194LBC','194IC','194N','194K','194R','194S','194T')"

        dt = Connect.GetTable(sSql)

        If dt.Rows.Count > 0 Then
            For i = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                sReturnSecCode = dr("ReturnSecCode")

                ' Each full section maps to a fixed short code, e.g. 194BB becomes 4BB and 192A
                ' becomes 2AA.
                Select Case sReturnSecCode
                    Case "194A"
                        dr("ReturnSecCode") = "94A"
                    Case "194B"
                        dr("ReturnSecCode") = "94B"
                    Case "194BB"
                        dr("ReturnSecCode") = "4BB"
                    Case "194C"
                        dr("ReturnSecCode") = "94C"
                    Case "194D"
                        dr("ReturnSecCode") = "94D"
                    Case "194EE"
                        dr("ReturnSecCode") = "4EE"
                    Case "194F"
                        dr("ReturnSecCode") = "94F"
                    Case "194G"
                        dr("ReturnSecCode") = "94G"
                    Case "194H"
                        dr("ReturnSecCode") = "94H"
                    Case "194I"
                        ' Plain 194I is split by nature text: an exact match on the plant and
                        ' machinery text gives 4IA, any other nature gives 4IB.
                        If dr("NatureOfPayment") = "Rent of Plant and Machinery u/s -194I" Then
                            dr("ReturnSecCode") = "4IA"
                        Else
                            dr("ReturnSecCode") = "4IB"
                        End If
                    Case "194I(a)"
                        dr("ReturnSecCode") = "4IA"
                    Case "194I(b)"
                        dr("ReturnSecCode") = "4IB"
                    Case "194J"
                        dr("ReturnSecCode") = "94J"
                    Case "194J(a)"
                        dr("ReturnSecCode") = "4JA"
                    Case "194J(b)"
                        dr("ReturnSecCode") = "4JB"
                    Case "194LA"
                        dr("ReturnSecCode") = "94L"
                    Case "194LBA"
                        dr("ReturnSecCode") = "4BA"
                    Case "194DA"
                        dr("ReturnSecCode") = "4DA"
                    Case "192A"
                        dr("ReturnSecCode") = "2AA"
                    Case "194LBB"
                        dr("ReturnSecCode") = "LBB"
                    Case "194LBC"
                        dr("ReturnSecCode") = "LBC"
                    Case "194IC"
                        dr("ReturnSecCode") = "4IC"
                    Case "194N"
                        dr("ReturnSecCode") = "94N"
                    Case "194K"
                        dr("ReturnSecCode") = "94K"
                    Case "194R"
                        dr("ReturnSecCode") = "94R"
                    Case "194S"
                        dr("ReturnSecCode") = "94S"
                    Case "194T"
                        dr("ReturnSecCode") = "94T"
                End Select
            Next
        End If


        ' The same select text is handed to UpdateDataSet together with the edited table so the
        ' changed rows can be written back.
        Call Connect.UpdateDataSet(sSql, dt)
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : UpdateTDSReturnSectionCode " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Turns each filled data row of the first sheet of sprImport into a new transaction row and
    ''' saves them all in one call.
    ''' </summary>
    Private Sub SaveImportedTransaction()
        On Error GoTo Err_Handler

        Dim i As Integer
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim str(3) As String
        Dim sSql As String
        Dim sTable As String

        Call DataGateway.CheckDatabaseConnection
        Call CheckTDSNonSalaryTDSTransactionTable("")

        If TaxPro_TDS.blnIsMySql = False Then
            sTable = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            sTable = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If


        ' The ID filter is meant to match no row, giving an empty table that still carries the
        ' columns NewRow needs.
        sSql = "Select * From " & sTable & " Where ID =-1"
        dt = Connect.GetTable(sSql)

        ' Row 0 is skipped as the header; a row is imported only if it has a deductee name (column
        ' 2) or a PAN (column 3).
        For i = 1 To sprImport.Sheets(0).NonEmptyRowCount - 1
            If sprImport.Sheets(0).Cells(i, 2).Text <> "" Or sprImport.Sheets(0).Cells(i, 3).Text <> "" Then
                Dim TDSSection As String
                Dim dblTDS As Double = 0
                Dim dblAmount As Double = 0
                Dim sPAN As String = ""
                Dim blnBothTaxPayer As Boolean = False

                dr = dt.NewRow

                ' Sheet columns used below: 0 branch, 1 section, 4 status, 5 payment date, 6
                ' deduction date, 7 amount, 9 rate, 10 TDS, 11 surcharge, 12 cess, 13 reason, 14
                ' certificate number.
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("Quarter") = cboQuarter.Text
                dr("ReturnType") = cboReturnType.Text
                dr("DeducteeName") = sprImport.Sheets(0).Cells(i, 2).Text.Trim
                dr("PAN") = sprImport.Sheets(0).Cells(i, 3).Text.Trim
                sPAN = sprImport.Sheets(0).Cells(i, 3).Text

                ' Dates are stored as dd/MM/yyyy text; a cell that is not a date gives an empty
                ' string.
                If IsDate(sprImport.Sheets(0).Cells(i, 5).Value) = True Then
                    dr("PaymentDate") = CDate(sprImport.Sheets(0).Cells(i, 5).Value).ToString("dd/MM/yyyy")
                Else
                    dr("PaymentDate") = ""
                End If

                If IsDate(sprImport.Sheets(0).Cells(i, 6).Value) = True Then
                    dr("DeductionDate") = CDate(sprImport.Sheets(0).Cells(i, 6).Value).ToString("dd/MM/yyyy")
                Else
                    dr("DeductionDate") = ""
                End If

                TDSSection = sprImport.Sheets(0).Cells(i, 1).Text

                ' Reason "T" only affects which 194C nature of payment is chosen below.
                If sprImport.Sheets(0).Cells(i, 13).Text = "T" Then
                    blnBothTaxPayer = True
                Else
                    blnBothTaxPayer = False
                End If

                ' Rows are given section, nature and return code only when lstSecMaster has
                ' entries; 194I(a) and 194I(b) are handled before the master match, so they map to
                ' 194I with fixed natures and codes.
                If lstSecMaster.Count > 0 Then
                    ' If no master entry matches the section, Deductorlist is Nothing and the row
                    ' is saved with its section, nature and return code unset.
                    Dim Deductorlist = lstSecMaster.FirstOrDefault(Function(sec) sec.TDSSection = TDSSection)

                    If TDSSection = "194I(a)" Then
                        dr("TDSSection") = "194I"
                        dr("NatureOfPayment") = "Rent of Plant and Machinery u/s -194I"
                        dr("ReturnSecCode") = "4IA"
                    ElseIf TDSSection = "194I(b)" Then
                        dr("TDSSection") = "194I"
                        dr("NatureOfPayment") = "Rent of Land or Building or Furniture or Fitting u/s -194I"
                        dr("ReturnSecCode") = "4IB"
                    ElseIf Deductorlist IsNot Nothing Then
                        dr("TDSSection") = Deductorlist.TDSSection

                        ' For 194C with reason T, a rate above 0 gives the transporter nature and
                        ' a zero or blank rate gives the more-than-ten-carriages nature; without T
                        ' the plain contractor nature is used, and the return code is 94C in every
                        ' case.
                        If Deductorlist.TDSSection = "194C" Then
                            If blnBothTaxPayer = True Then
                                If Val(sprImport.Sheets(0).Cells(i, 9).Value) > 0 Then
                                    dr("NatureOfPayment") = "Payment of contractors and sub-contractors for Transporter u/s -194C"
                                Else
                                    dr("NatureOfPayment") = "Payment of contractors and sub-contractors for Transporter owns > 10 Goods Carriages u/s -194C"
                                End If
                            Else
                                dr("NatureOfPayment") = "Payment of contractors and sub-contractors u/s -194C"
                            End If
                            dr("ReturnSecCode") = "94C"
                        Else
                            dr("NatureOfPayment") = Deductorlist.NatureOfPayment
                            dr("ReturnSecCode") = Deductorlist.ReturnSecCode
                        End If
                    End If
                End If

                ' With a blank reason the rate goes to Rate; with any reason it goes to
                ' ManualRate, and the other column is left empty.
                If Trim(sprImport.Sheets(0).Cells(i, 13).Text) = "" Then
                    dr("Rate") = Val(sprImport.Sheets(0).Cells(i, 9).Value)
                    dr("ManualRate") = ""
                Else
                    dr("ManualRate") = Val(sprImport.Sheets(0).Cells(i, 9).Value)
                    dr("Rate") = ""
                End If

                dr("AmountPaid") = Val(sprImport.Sheets(0).Cells(i, 7).Value)
                dblAmount = Val(sprImport.Sheets(0).Cells(i, 7).Value)

                dr("TDS") = Val(sprImport.Sheets(0).Cells(i, 10).Value)
                ' TotalTDS sums TDS, surcharge and cess; for amount 10000, TDS 100, surcharge 0
                ' and cess 4 it is 104 and AmtAfterTDS is 9896.
                dblTDS = dblTDS + Val(sprImport.Sheets(0).Cells(i, 10).Value)

                dr("Surcharge") = Val(sprImport.Sheets(0).Cells(i, 11).Value)
                dblTDS = dblTDS + Val(sprImport.Sheets(0).Cells(i, 11).Value)

                dr("EduCess") = Val(sprImport.Sheets(0).Cells(i, 12).Value)
                dblTDS = dblTDS + Val(sprImport.Sheets(0).Cells(i, 12).Value)

                dr("TotalTDS") = dblTDS
                dr("AmtAfterTDS") = dblAmount - dblTDS

                ' Only the first character of the reason cell is stored.
                dr("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprImport.Sheets(0).Cells(i, 13).Text, 1)
                dr("CertNo") = sprImport.Sheets(0).Cells(i, 14).Text.Trim
                dr("ChallanStatus") = "NotPrepared"
                dr("TagedChallanID") = 0
                ' The fourth PAN character C, the company status in the table below, gives
                ' deductee code 1; any other character gives 2.
                If Mid(sPAN, 4, 1) = "C" Then
                    dr("DeducteeCode") = 1
                Else
                    dr("DeducteeCode") = 2
                End If

                Dim strStatus As String

                ' A status typed in column 4 is used as is; otherwise it comes from the fourth
                ' character of a 10-character trimmed PAN, e.g. H gives HUF, and any other length
                ' or character leaves it empty.
                If sprImport.Sheets(0).Cells(i, 4).Text = "" Then
                    If Len(Trim(sPAN)) = 10 Then
                        Select Case Mid(Trim(sPAN), 4, 1)
                            Case "P"
                                strStatus = "Individual"
                            Case "H"
                                strStatus = "HUF"
                            Case "C"
                                strStatus = "Private Company"
                            Case "J"
                                strStatus = "Artificial Juridical Person"
                            Case "F"
                                strStatus = "Firm"
                            Case "A"
                                strStatus = "AOP"
                            Case "T"
                                strStatus = "AOP (Trusts)"
                            Case "B"
                                strStatus = "BOI"
                            Case "L"
                                strStatus = "Local Authority"
                            Case Else
                                strStatus = ""
                        End Select
                    Else
                        strStatus = ""
                    End If
                Else
                    strStatus = sprImport.Sheets(0).Cells(i, 4).Text
                End If

                dr("DeducteeStatus") = strStatus

                ' Every imported row starts as resident, with its challan not prepared and tagged
                ' to challan 0.
                dr("ResStatus") = "Resident"

                dr("DeducteeRecNo") = ""
                dr("PANFlag") = ""
                dr("Pancounter") = ""

                ' The surcharge flag is 1 only when a positive surcharge was imported.
                If Val(sprImport.Sheets(0).Cells(i, 11).Value) > 0 Then
                    dr("SurchargeApplicable") = 1
                Else
                    dr("SurchargeApplicable") = 0
                End If

                dr("Branch") = sprImport.Sheets(0).Cells(i, 0).Text

                dt.Rows.Add(dr)
            End If
        Next i

        ' All new rows are saved together after the loop; an error inside the loop jumps to the
        ' handler, so none of them are saved.
        Call Connect.UpdateDataSet(sSql, dt)
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : SaveImportedTransaction " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Adds each ticked row of the missing-deductee grid to TDS_DeducteeDetails as a 26Q resident
    ''' deductee, then hides the panel.
    ''' </summary>
    Private Sub btnAddToMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddToMaster.Click
        On Error GoTo Err_Handler

        Dim i As Integer
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim sSql As String

        Call DataGateway.CheckDatabaseConnection
        ' The fixed PAN filter supplies the table's columns for new rows and the select text that
        ' UpdateDataSet saves them with.
        sSql = "Select * From TDS_DeducteeDetails " &
            " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And PAN = '1234567890'"

        dt = Connect.GetTable(sSql)

        For i = 0 To sprMissingDeductee_Sheet1.NonEmptyRowCount - 1
            If sprMissingDeductee_Sheet1.Cells(i, 0).Value = True Then
                dr = dt.NewRow

                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("PANVerified") = 0
                dr("Branch") = sprMissingDeductee_Sheet1.Cells(i, 1).Text
                ' Fields not present in the import are stored as empty strings; FormNo 26Q matches
                ' the master filter in GetUnknownDeductee, so these deductees are no longer listed
                ' after saving.
                dr("DeducteeID") = ""
                dr("DeducteeName") = sprMissingDeductee_Sheet1.Cells(i, 2).Text
                dr("PAN") = sprMissingDeductee_Sheet1.Cells(i, 3).Text
                dr("Status") = sprMissingDeductee_Sheet1.Cells(i, 4).Text

                dr("Address1") = ""
                dr("Address2") = ""
                dr("Address3") = ""
                dr("Pin") = ""
                dr("DOB") = ""
                dr("Sex") = ""
                dr("Designation") = ""
                dr("JoiningDate") = ""
                dr("LeavingDate") = ""
                dr("ResStatus") = "Resident"
                dr("FormNo") = "26Q"

                dt.Rows.Add(dr)
            End If
        Next i

        Call Connect.UpdateDataSet(sSql, dt)

        ' The success message is shown even when no row was ticked and nothing was added.
        MsgBox("Added to Master Successfully", MsgBoxStyle.Information)

        grpAddToMaster.Visible = False
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : btnAddToMaster_Click" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Closes the panel without saving; the grid keeps its rows until GetUnknownDeductee clears it
    ''' on the next run.
    ''' </summary>
    Private Sub btnCancelAddToMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelAddToMaster.Click
        grpAddToMaster.Visible = False
    End Sub
End Class
