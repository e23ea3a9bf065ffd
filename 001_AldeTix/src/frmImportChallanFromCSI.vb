' Collects TDS/TCS challan and book-adjustment (BIN) records into the grid sprChallan_Sheet1, then
' copies ticked rows into the challan grid of one of four return forms, chosen by lblForm.Text.
' The records come from several sources: a web page driven and scraped through WebBrowser1,
' challan PDFs, CSV files picked from disk, or CSV files downloaded through
' GalreRen_TDS.GalreRenUtility. Each file or download import first empties the grid to 50 blank
' rows and clears challanDT, which serves both as a staging table and as the duplicate check for
' later lines of the same import. currentMode and ApplyMode decide whether the grid shows the full
' challan layout or the reduced BIN layout, and btnAppendSelectedChallan_Click reads currentMode
' to pick the challan or BIN append path. SaveOriginalColumns runs during Load, before any layout
' change, so that RestoreChallanColumns has a snapshot to go back to.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports System.Globalization
Imports TPITTDSTools

Public Class frmImportChallanFromCSI
    Dim strLoginID As String
    Dim strLoginPassword As String
    ''' <summary>
    ''' Staging table created by CreateChallanTable during Load. Imports clear it before they start,
    ''' then use it to skip repeated CIN, challan or BIN keys within the same import.
    ''' </summary>
    Dim challanDT As DataTable
    ''' <summary>
    ''' Set to True once any row has been copied into a return form. From then on, the append button
    ''' asks for confirmation before it copies anything.
    ''' </summary>
    Dim blnChallanExist As Boolean
    ''' <summary>
    ''' Target forms for the append paths. lblForm.Text chooses among them by the exact values
    ''' "140_26Q", "143_27EQ", "144_27Q" and "138_24Q"; any other label copies no rows.
    ''' </summary>
    Public frmReturnForm140_26QObject As New frmForm140_26Q
    Public frmReturnForm143_27EQObject As New frmForm143_27EQ
    Public frmReturnForm144_27QObject As New frmForm144_27Q
    Public frmReturnForm138_24QObject As New frmForm138_24Q

    ''' <summary>
    ''' ApplyMode treats None and ChallanCSV alike and restores the saved challan layout. Only
    ''' ViewBIN switches to the BIN subset of columns.
    ''' </summary>
    Private Enum ImportMode
        None = 0
        ChallanCSV = 1     ' Challan CSV - show all columns
        ViewBIN = 2        ' View BIN Details CSV - show only BIN columns
    End Enum

    ' Stores the original headers/visibility so they can be restored when
    ' switching back from BIN mode to Challan mode.
    Private originalHeaders As New Dictionary(Of Integer, String)
    Private originalVisible As New Dictionary(Of Integer, Boolean)
    ''' <summary>
    ''' Read by btnAppendSelectedChallan_Click to route to AppendBINDetails. It is set by ApplyMode,
    ''' and also set directly by btnImportBIN_Click before its file dialog opens, so a cancelled BIN
    ''' import still leaves it at ViewBIN.
    ''' </summary>
    Private currentMode As ImportMode = ImportMode.None

    ''' <summary>
    ''' Starts a fetch for the period typed in mskPeriodFrom and mskPeriodTo. With rdoIncomeTax, it
    ''' calls clsITD.loginITD with "OLTAS" and the TAN and password held on frmAssesseeIndex. With
    ''' rdoNSDL, it navigates WebBrowser1, and the DocumentCompleted handler fills the grid.
    ''' ReadOLTASChalln runs afterwards in every case, including when neither option is ticked.
    ''' </summary>
    Sub btnViewChallans_Click(sender As Object, e As EventArgs) Handles btnViewChallans.Click
        ' Dropping to zero rows discards all old cell contents, so the next assignment gives 50
        ' blank rows. The same pair of lines appears before every import in this form.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 50
        If rdoIncomeTax.Checked Then
            Dim objITD As New clsITD
            Dim arryvalue As String() = {mskPeriodFrom.Text, mskPeriodTo.Text}
            objITD.loginITD("OLTAS", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, "", arryvalue)

        ElseIf rdoNSDL.Checked Then
            WebBrowser1.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        End If
        Dim objReadOLTASChallan As New clsITD
        objReadOLTASChallan.ReadOLTASChalln("")
    End Sub
    ''' <summary>
    ''' Drives the web page in two steps keyed on the URL that finished loading. On the index page
    ''' it submits form4. On the TanSearch page it fills in the TAN and both dates, then copies the
    ''' first TABLE into the grid. On Error Resume Next makes any missing element skip only that
    ''' statement, so a changed page layout gives partial or empty grid rows rather than an
    ''' exception.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        On Error Resume Next
        ' IsBusy is checked so the submit click is not sent while a navigation is still running.
        ' Exit Sub stops the TanSearch branch from also running for this page.
        If e.Url.ToString = "https://tin.tin.nsdl.com/oltas/index.html" Then
            If WebBrowser1.IsBusy = False Then
                Me.WebBrowser1.Document.Forms.Item("form4").DomElement.item("submit").click()
            End If
            Exit Sub
        End If
        If e.Url.ToString = "https://tin.tin.nsdl.com/oltas/servlet/TanSearch" Then
            ' The masked dates are read in dd/MM/yyyy layout: characters 1-2 are the day,
            ' characters 4-5 the month (Mid from position 4, length 2), and characters 7-10 the
            ' year (Right 4).
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.item("TAN_NO").value = txtTAN.Text
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_FROM_DT_DD").value = Strings.Left(mskPeriodFrom.Text, 2)
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_FROM_DT_MM").value = Mid(mskPeriodFrom.Text, 4, 2)
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_FROM_DT_YY").value = Strings.Right(mskPeriodFrom.Text, 4)
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_TO_DT_DD").value = Strings.Left(mskPeriodTo.Text, 2)
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_TO_DT_MM").value = Mid(mskPeriodTo.Text, 4, 2)
            WebBrowser1.Document.Forms.Item("TanSearch").DomElement.Item("TAN_TO_DT_YY").value = Strings.Right(mskPeriodTo.Text, 4)
            Me.WebBrowser1.Document.GetElementById("TAN_TO_DT_YY").InvokeMember("click")
            Dim tab1Collection As HtmlElement = Me.WebBrowser1.Document.GetElementsByTagName("TABLE")(0)
            ' The results table counts as filled only if its HTML contains RS_BSR_CD_1. Otherwise
            ' the grid keeps its 50 empty rows and the browser panel stays as it was.
            If tab1Collection.InnerHtml.Contains("RS_BSR_CD_1") Then
                grpChallanBrowser.Visible = False
                Dim J As Integer
                Dim i As Integer = 0
                ' Each record spans four TR elements, and rows 0-3 are skipped as headings. For
                ' example, with 16 TRs the loop reads TR 4, 8 and 12 into grid rows 0, 1 and 2.
                For J = 4 To tab1Collection.GetElementsByTagName("TR").Count - 1 Step 4
                    ' Adds one grid row at a time once more than 50 records have been read.
                    If i >= sprChallan_Sheet1.RowCount Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    Dim htmlRecordRow As HtmlElement = tab1Collection.GetElementsByTagName("TR")(J)
                    ' The date is rewritten as dd/MM/yyyy only when IsDate accepts the cell text.
                    ' Otherwise grid column 1 stays empty.
                    If IsDate(htmlRecordRow.GetElementsByTagName("TD")(1).InnerText.ToString) Then sprChallan_Sheet1.Cells(i, 1).Text = CDate(htmlRecordRow.GetElementsByTagName("TD")(1).InnerText.ToString).ToString("dd/MM/yyyy")
                    ' Grid column 2 is the value later copied to the return form's column 9. Here
                    ' it comes from the Value attribute of the row's second INPUT element, not
                    ' from a TD.
                    sprChallan_Sheet1.Cells(i, 2).Text = htmlRecordRow.GetElementsByTagName("INPUT")(1).GetAttribute("Value").ToString
                    sprChallan_Sheet1.Cells(i, 3).Text = htmlRecordRow.GetElementsByTagName("TD")(2).InnerText.ToString
                    If IsDate(htmlRecordRow.GetElementsByTagName("TD")(3).InnerText.ToString) Then sprChallan_Sheet1.Cells(i, 4).Text = CDate(htmlRecordRow.GetElementsByTagName("TD")(3).InnerText.ToString).ToString("dd/MM/yyyy")
                    sprChallan_Sheet1.Cells(i, 5).Text = htmlRecordRow.GetElementsByTagName("TD")(4).InnerText.ToString
                    sprChallan_Sheet1.Cells(i, 6).Text = htmlRecordRow.GetElementsByTagName("TD")(5).InnerText.ToString
                    sprChallan_Sheet1.Cells(i, 7).Text = htmlRecordRow.GetElementsByTagName("TD")(6).InnerText.ToString
                    i = i + 1
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticks or clears column 0 for rows up to NonEmptyRowCount. Both append paths treat a column 0
    ''' value of True as a selected row.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectAll.CheckedChanged
        If chkSelectAll.Checked = True Then
            For i As Integer = 0 To (sprChallan_Sheet1.NonEmptyRowCount() - 1)
                sprChallan_Sheet1.Cells(i, 0).Value = True
            Next
        Else
            For i As Integer = 0 To (sprChallan_Sheet1.NonEmptyRowCount() - 1)
                sprChallan_Sheet1.Cells(i, 0).Value = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows or collapses the browser panel by size only. Its Visible flag is handled separately,
    ''' by the radio buttons and the scrape.
    ''' </summary>
    Private Sub chkShowWebBrowser_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowWebBrowser.CheckedChanged
        If chkShowWebBrowser.Checked = True Then
            grpChallanBrowser.Width = 900
            grpChallanBrowser.Height = 600

        Else
            grpChallanBrowser.Width = 0
            grpChallanBrowser.Height = 0
        End If
    End Sub

    ''' <summary>
    ''' Copies every ticked grid row into the challan grid of the form named by lblForm.Text,
    ''' starting at that grid's first empty row. A Revised return type stops the copy before any row
    ''' is written. In every branch, the source columns map as follows: 2 (BSR code) to target
    ''' column 9, 3 (challan number) to 11, 1 (tender date) to 13, fixed deposit-type text to 7, and
    ''' a code chosen from column 6 to 14.
    ''' </summary>
    Private Sub btnAppendSelectedChallan_Click(sender As Object, e As EventArgs) Handles btnAppendSelectedChallan.Click
        If blnChallanExist = True Then
            If GalreRen_TDS.ShowDialogMSG("Do you want to append selected challan in Challan Details ?") = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        ' The confirmation above covers both paths; the BIN check comes only after it.
        If currentMode = ImportMode.ViewBIN Then
            AppendBINDetails()
            Exit Sub
        End If
        Dim nextAvailableRowIndex, J As Integer
        Select Case lblForm.Text
            Case "140_26Q"
                ' The target grid's NonEmptyRowCount is used as its next free row index, so new
                ' rows go after the existing entries. This relies on the filled rows being
                ' contiguous from the top.
                nextAvailableRowIndex = frmReturnForm140_26QObject.sprChallan.Sheets(0).NonEmptyRowCount
                If frmReturnForm140_26QObject.cboReturnType.Text = "Revised" Then
                    MsgBox("Return type of the Form " & lblForm.Text & " must be Original", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                For J = 0 To (sprChallan_Sheet1.NonEmptyRowCount - 1)
                    If sprChallan_Sheet1.Cells(J, 0).Value = True Then
                        ' Grows the target grid by one row whenever the write index reaches its
                        ' last row, which keeps one spare row below the data. For example,
                        ' RowCount 10 and index 9 becomes RowCount 11 before row 9 is written.
                        If nextAvailableRowIndex >= frmReturnForm140_26QObject.sprChallan_Sheet1.RowCount - 1 Then frmReturnForm140_26QObject.sprChallan_Sheet1.RowCount = frmReturnForm140_26QObject.sprChallan_Sheet1.RowCount + 1
                        frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 9).Text = sprChallan_Sheet1.Cells(J, 2).Text
                        frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 11).Text = sprChallan_Sheet1.Cells(J, 3).Text
                        frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 13).Text = sprChallan_Sheet1.Cells(J, 1).Text
                        frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 7).Text = "C-Challan"
                        ' The minor head is matched as a substring. Text containing 200 gets code
                        ' 200, otherwise text containing 400 gets code 400, and any other text
                        ' leaves target column 14 unchanged. Because 200 is tested first, text
                        ' holding both numbers gets 200.
                        If sprChallan_Sheet1.Cells(J, 6).Text.Contains("200") Then
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "200-TDS payable by taxpayer"
                        ElseIf sprChallan_Sheet1.Cells(J, 6).Text.Contains("400") Then
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "400-TDS regular assessment (Raised by I. T, Dept.)"
                        End If
                        ' After an Income Tax fetch, column 7 holds the challan amount
                        ' (rdoIncomeTax_CheckedChanged sets that header), so it goes to the amount
                        ' column 1 of the target.
                        If rdoIncomeTax.Checked Then frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 7).Text
                        ' ChkBulkImport is ticked after every PDF import, so this breakup copy
                        ' also runs after single-file PDF imports. For this form, tax (8),
                        ' interest (11), fee 234E (13) and penalty (12) go to target columns 1-4.
                        ' Column 8 replaces the value set in column 1 above, and surcharge and
                        ' cess are not copied.
                        If ChkBulkImport.Checked Then
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 8).Text
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 2).Text = sprChallan_Sheet1.Cells(J, 11).Text
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 3).Text = sprChallan_Sheet1.Cells(J, 13).Text
                            frmReturnForm140_26QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 4).Text = sprChallan_Sheet1.Cells(J, 12).Text
                        End If
                        nextAvailableRowIndex = nextAvailableRowIndex + 1
                        blnChallanExist = True
                        ' Green marks rows already copied. The tick in column 0 is left as it is.
                        sprChallan_Sheet1.Rows(J).BackColor = Color.LightGreen
                    End If
                Next
            ' Same steps as 140_26Q with a different deposit-type text. The breakup covers six
            ' values: tax 8, surcharge 9, cess 10, interest 11, fee 13 and penalty 12, written to
            ' target columns 1-6.
            Case "143_27EQ"
                nextAvailableRowIndex = frmReturnForm143_27EQObject.sprChallan.Sheets(0).NonEmptyRowCount
                If frmReturnForm143_27EQObject.cboReturnType.Text = "Revised" Then
                    MsgBox("Return type of the Form " & lblForm.Text & " must be Original", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                For J = 0 To (sprChallan_Sheet1.NonEmptyRowCount - 1)
                    If sprChallan_Sheet1.Cells(J, 0).Value = True Then
                        If nextAvailableRowIndex >= frmReturnForm143_27EQObject.sprChallan_Sheet1.RowCount - 1 Then frmReturnForm143_27EQObject.sprChallan_Sheet1.RowCount = frmReturnForm143_27EQObject.sprChallan_Sheet1.RowCount + 1
                        frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 9).Text = sprChallan_Sheet1.Cells(J, 2).Text
                        frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 11).Text = sprChallan_Sheet1.Cells(J, 3).Text
                        frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 13).Text = sprChallan_Sheet1.Cells(J, 1).Text
                        frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 7).Text = "C -  Challan"
                        If sprChallan_Sheet1.Cells(J, 6).Text.Contains("200") Then
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "200-TDS payable by taxpayer"
                        ElseIf sprChallan_Sheet1.Cells(J, 6).Text.Contains("400") Then
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "400-TDS regular assessment (Raised by I. T, Dept.)"
                        End If
                        If rdoIncomeTax.Checked Then frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 7).Text
                        If ChkBulkImport.Checked Then
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 8).Text
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 2).Text = sprChallan_Sheet1.Cells(J, 9).Text
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 3).Text = sprChallan_Sheet1.Cells(J, 10).Text
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 4).Text = sprChallan_Sheet1.Cells(J, 11).Text
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 5).Text = sprChallan_Sheet1.Cells(J, 13).Text
                            frmReturnForm143_27EQObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 6).Text = sprChallan_Sheet1.Cells(J, 12).Text
                        End If
                        nextAvailableRowIndex = nextAvailableRowIndex + 1
                        blnChallanExist = True
                        sprChallan_Sheet1.Rows(J).BackColor = Color.LightGreen
                    End If
                Next
            ' Same steps and six-column breakup as 143_27EQ, written to the 144_27Q form, using
            ' the 140_26Q deposit-type text.
            Case "144_27Q"
                nextAvailableRowIndex = frmReturnForm144_27QObject.sprChallan.Sheets(0).NonEmptyRowCount
                If frmReturnForm144_27QObject.cboReturnType.Text = "Revised" Then
                    MsgBox("Return type of the Form " & lblForm.Text & " must be Original", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                For J = 0 To (sprChallan_Sheet1.NonEmptyRowCount - 1)
                    If sprChallan_Sheet1.Cells(J, 0).Value = True Then
                        If nextAvailableRowIndex >= frmReturnForm144_27QObject.sprChallan_Sheet1.RowCount - 1 Then frmReturnForm144_27QObject.sprChallan_Sheet1.RowCount = frmReturnForm144_27QObject.sprChallan_Sheet1.RowCount + 1
                        frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 9).Text = sprChallan_Sheet1.Cells(J, 2).Text
                        frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 11).Text = sprChallan_Sheet1.Cells(J, 3).Text
                        frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 13).Text = sprChallan_Sheet1.Cells(J, 1).Text
                        frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 7).Text = "C-Challan"
                        If sprChallan_Sheet1.Cells(J, 6).Text.Contains("200") Then
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "200-TDS payable by taxpayer"
                        ElseIf sprChallan_Sheet1.Cells(J, 6).Text.Contains("400") Then
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "400-TDS regular assessment (Raised by I. T. Dept.)"
                        End If
                        If rdoIncomeTax.Checked Then frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 7).Text
                        If ChkBulkImport.Checked Then
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 8).Text
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 2).Text = sprChallan_Sheet1.Cells(J, 9).Text
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 3).Text = sprChallan_Sheet1.Cells(J, 10).Text
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 4).Text = sprChallan_Sheet1.Cells(J, 11).Text
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 5).Text = sprChallan_Sheet1.Cells(J, 13).Text
                            frmReturnForm144_27QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 6).Text = sprChallan_Sheet1.Cells(J, 12).Text
                        End If
                        nextAvailableRowIndex = nextAvailableRowIndex + 1
                        blnChallanExist = True
                        sprChallan_Sheet1.Rows(J).BackColor = Color.LightGreen
                    End If
                Next
            ' Same steps and six-column breakup as 143_27EQ, written to the 138_24Q form.
            Case "138_24Q"
                nextAvailableRowIndex = frmReturnForm138_24QObject.sprChallan.Sheets(0).NonEmptyRowCount
                If frmReturnForm138_24QObject.cboReturnType.Text = "Revised" Then
                    MsgBox("Return type of the Form " & lblForm.Text & " must be Original", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                For J = 0 To (sprChallan_Sheet1.NonEmptyRowCount - 1)
                    If sprChallan_Sheet1.Cells(J, 0).Value = True Then
                        If nextAvailableRowIndex >= frmReturnForm138_24QObject.sprChallan_Sheet1.RowCount - 1 Then frmReturnForm138_24QObject.sprChallan_Sheet1.RowCount = frmReturnForm138_24QObject.sprChallan_Sheet1.RowCount + 1
                        frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 9).Text = sprChallan_Sheet1.Cells(J, 2).Text
                        frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 11).Text = sprChallan_Sheet1.Cells(J, 3).Text
                        frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 13).Text = sprChallan_Sheet1.Cells(J, 1).Text
                        frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 7).Text = "C -  Challan"
                        If sprChallan_Sheet1.Cells(J, 6).Text.Contains("200") Then
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "200-TDS payable by taxpayer"
                        ElseIf sprChallan_Sheet1.Cells(J, 6).Text.Contains("400") Then
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = "400-TDS regular assessment (Raised by I. T, Dept.)"
                        End If
                        If rdoIncomeTax.Checked Then frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 7).Text
                        If ChkBulkImport.Checked Then
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(J, 8).Text
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 2).Text = sprChallan_Sheet1.Cells(J, 9).Text
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 3).Text = sprChallan_Sheet1.Cells(J, 10).Text
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 4).Text = sprChallan_Sheet1.Cells(J, 11).Text
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 5).Text = sprChallan_Sheet1.Cells(J, 13).Text
                            frmReturnForm138_24QObject.sprChallan_Sheet1.Cells(nextAvailableRowIndex, 6).Text = sprChallan_Sheet1.Cells(J, 12).Text
                        End If
                        nextAvailableRowIndex = nextAvailableRowIndex + 1
                        blnChallanExist = True
                        sprChallan_Sheet1.Rows(J).BackColor = Color.LightGreen
                    End If
                Next
        End Select
        ' Shown whenever the Select block finishes, whether or not any row was ticked or copied.
        GalreRen_TDS.ShowMessage("Challan Appends Successfully in Form No. " & lblForm.Text)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Brings the browser panel forward and relabels column 7 to match what the scrape writes there
    ''' from the sixth TD.
    ''' </summary>
    Private Sub rdoNSDL_CheckedChanged(sender As Object, e As EventArgs) Handles rdoNSDL.CheckedChanged
        grpChallanBrowser.Visible = True
        grpChallanBrowser.BringToFront()
        sprChallan_Sheet1.ColumnHeader.Columns.Item(7).Label = "Nature of Payment"
    End Sub

    ''' <summary>
    ''' Hides the browser panel and labels column 7 as the amount, which the append copies to target
    ''' column 1.
    ''' </summary>
    Private Sub rdoIncomeTax_CheckedChanged(sender As Object, e As EventArgs) Handles rdoIncomeTax.CheckedChanged
        grpChallanBrowser.Visible = False
        sprChallan_Sheet1.ColumnHeader.Columns.Item(7).Label = "Challan Amount"
    End Sub

    ''' <summary>
    ''' Calls loginITD with "15G", the stored TAN and password, and no period values.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim objITD As New clsITD
        objITD.loginITD("15G", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, "", Nothing)
    End Sub

    ''' <summary>
    ''' Records each column's header text and visibility by index. This must run before the first
    ''' ApplyMode or HideColumnsForBIN, or RestoreChallanColumns finds nothing to restore.
    ''' </summary>
    Private Sub SaveOriginalColumns()
        originalHeaders.Clear()
        originalVisible.Clear()
        For i As Integer = 0 To sprChallan_Sheet1.ColumnCount - 1
            originalHeaders(i) = sprChallan_Sheet1.ColumnHeader.Cells(0, i).Text
            originalVisible(i) = sprChallan_Sheet1.Columns(i).Visible
        Next
    End Sub
    ''' <summary>
    ''' Prefills the login boxes from frmAssesseeIndex, takes the layout snapshot, applies the None
    ''' layout and builds challanDT.
    ''' </summary>
    Private Sub frmImportChallanFromCSI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtUserID.Text = frmAssesseeIndex.txtTAN.Text
        txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text
        SaveOriginalColumns()
        ApplyMode(ImportMode.None)
        blnChallanExist = False
        challanDT = CreateChallanTable()
        ' These columns are hidden after the snapshot was taken. Any later ApplyMode call other
        ' than ViewBIN restores them to the saved visibility, not to hidden.
        sprChallan_Sheet1.Columns(8).Visible = False
        sprChallan_Sheet1.Columns(9).Visible = False
        sprChallan_Sheet1.Columns(10).Visible = False
        sprChallan_Sheet1.Columns(11).Visible = False
        sprChallan_Sheet1.Columns(12).Visible = False
        sprChallan_Sheet1.Columns(13).Visible = False
        sprChallan_Sheet1.Columns(14).Visible = False
    End Sub

    '================ Challan PDF Import ==================================
    Public Function CreateChallanTable() As DataTable
        ' Schema shared by the PDF, challan CSV and BIN CSV imports. Amount columns are Decimal
        ' and the two date columns are Date, so they are only filled after an IsNumeric or IsDate
        ' check. Otherwise they stay DBNull, which renders as empty text in the grid.
        Dim dt As New DataTable("Challan")

        dt.Columns.Add("TAN")
        dt.Columns.Add("Name")
        dt.Columns.Add("AssessmentYear")
        dt.Columns.Add("FinancialYear")

        dt.Columns.Add("Amount", GetType(Decimal))
        dt.Columns.Add("Tax", GetType(Decimal))
        dt.Columns.Add("Surcharge", GetType(Decimal))
        dt.Columns.Add("Cess", GetType(Decimal))
        dt.Columns.Add("Interest", GetType(Decimal))
        dt.Columns.Add("Penalty", GetType(Decimal))
        dt.Columns.Add("234E", GetType(Decimal))

        dt.Columns.Add("CIN")
        dt.Columns.Add("BankName")
        dt.Columns.Add("BSRCode")
        dt.Columns.Add("ChallanNo")
        dt.Columns.Add("DateOfDeposit", GetType(Date))
        dt.Columns.Add("TenderDate", GetType(Date))

        dt.Columns.Add("ModeOfPayment")
        dt.Columns.Add("MajorHead", GetType(String))
        dt.Columns.Add("MinorHead", GetType(String))
        dt.Columns.Add("Challanstatus", GetType(String))
        dt.Columns.Add("TokenAckNo", GetType(String))
        dt.Columns.Add("Quarter", GetType(String))
        ' DataRow lookups fall back to a case-insensitive match on column names, which is why
        ' other methods can use names such as formtype and claimedAmt.
        dt.Columns.Add("FormType", GetType(String))
        dt.Columns.Add("ConspStatus", GetType(String))
        dt.Columns.Add("ClaimedAmt", GetType(String))
        dt.Columns.Add("ExcAmount", GetType(String))
        dt.Columns.Add("AvailAmt", GetType(String))

        Return dt
    End Function


    ''' <summary>
    ''' Builds a DataTable.Select filter on CIN, doubling single quotes so a quote in the value
    ''' stays inside the literal; for example, O'K becomes CIN = 'O''K'. An empty CIN matches any
    ''' earlier row whose CIN is also empty.
    ''' </summary>
    Public Function IsDuplicateCIN(dt As DataTable, cin As String) As Boolean
        Dim rows() As DataRow = dt.Select("CIN = '" & cin.Replace("'", "''") & "'")
        Return (rows.Length > 0)
    End Function

    ''' <summary>
    ''' Opens the file with PdfPig and joins the content-ordered text of every page, numbered from
    ''' 1, with no separator between pages. A file PdfPig cannot open throws to the caller.
    ''' </summary>
    Function ReadPdfText(pdfPath As String) As String
        Dim sb As New StringBuilder
        Using pdfReader As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(pdfPath)
            Dim pages As Integer = pdfReader.NumberOfPages
            For pageNo As Integer = 1 To pages
                sb.Append(UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor.ContentOrderTextExtractor.GetText(pdfReader.GetPage(pageNo)))
            Next
        End Using
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Returns the value of the first line whose trimmed text starts with label and contains a
    ''' colon. The value is the text after the first colon or, if that is blank, the whole next
    ''' line. Lines equal to the bare label are skipped, and "" is returned when nothing matches.
    ''' Matching is by prefix, so label "TAN" also accepts a line starting "TAN No :".
    ''' </summary>
    Function GetValue(text As String, label As String) As String
        ' Blank lines are dropped before indexing, so "next line" means the next non-empty line.
        Dim lines() As String = text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To lines.Length - 1
            If lines(i).Trim().StartsWith(label) Then
                If lines(i).Contains(":") Then
                    If lines(i).Trim() <> label Then
                        Dim strData() As String = lines(i).Split(CChar(":"))
                        If strData(1).Trim() = "" Then
                            If i + 1 < lines.Length Then Return lines(i + 1).Trim()
                        Else
                            ' Only the text between the first and second colon is returned; for
                            ' example, "Time : 10:30" gives "10".
                            Return lines(i).Split(CChar(":"))(1).Trim()
                        End If
                    End If
                End If
            End If
        Next
        Return ""
    End Function
    ''' <summary>
    ''' Scans each line for a breakup entry identified by its first character (A to F) plus a
    ''' keyword, and stores the amount from ExtractAmt. The line is not trimmed, so leading spaces
    ''' prevent a match. A later matching line overwrites an earlier one, and unmatched columns stay
    ''' DBNull.
    ''' </summary>
    Public Sub ReadTaxBreakup(text As String, row As DataRow)
        Dim lines() As String = text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        For Each line As String In lines
            If line.StartsWith("A") AndAlso line.Contains("Tax") Then
                row("Tax") = ExtractAmt(line)
            End If
            If line.StartsWith("B") AndAlso line.Contains("Surcharge") Then
                row("Surcharge") = ExtractAmt(line)
            End If
            If line.StartsWith("C") AndAlso line.Contains("Cess") Then
                row("Cess") = ExtractAmt(line)
            End If
            If line.StartsWith("D") AndAlso line.Contains("Interest") Then
                row("Interest") = ExtractAmt(line)
            End If
            If line.StartsWith("E") AndAlso line.Contains("Penalty") Then
                row("Penalty") = ExtractAmt(line)
            End If
            If line.StartsWith("F") AndAlso line.Contains("Fee under section 234E") Then
                row("234E") = ExtractAmt(line)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Takes the text after the last ₹ sign, removes commas and returns it as Decimal, or 0 when
    ''' the result is not numeric; for example, "A Tax ₹ 1,25,000" gives 125000. With no ₹ sign,
    ''' LastIndexOf returns -1, so the whole line is tested.
    ''' </summary>
    Public Function ExtractAmt(line As String) As Decimal
        Dim amtText As String = line.Substring(line.LastIndexOf("₹") + 1).Replace(",", "").Trim()
        Return If(IsNumeric(amtText), Convert.ToDecimal(amtText), 0D)
    End Function
    ''' <summary>
    ''' Reads one challan PDF into a new row of dt unless its CIN is already there. It then rewrites
    ''' the grid from row 0 with every row in dt whose minor head contains TDS/TCS and whose TAN
    ''' equals txtTAN. Because the whole table is redrawn on each call, a bulk import that calls
    ''' this once per file ends with all matching PDFs shown. Rows for another TAN or head stay in
    ''' dt but are not displayed.
    ''' </summary>
    Public Sub ImportSingleChallan(pdfPath As String, dt As DataTable)
        ' Starts at 0, not at the first empty grid row, so each call overwrites what the previous
        ' call drew.
        Dim nextAvailableRowIndex As Integer = 0
        Dim text As String = ReadPdfText(pdfPath)
        Dim cin As String = GetValue(text, "CIN")
        ' A repeated CIN returns before the grid is redrawn, leaving the previous display in
        ' place.
        If IsDuplicateCIN(dt, cin) Then Return

        Dim row As DataRow = dt.NewRow()

        row("TAN") = GetValue(text, "TAN")
        row("Name") = GetValue(text, "Name")
        row("AssessmentYear") = GetValue(text, "Assessment Year")
        row("FinancialYear") = GetValue(text, "Financial Year")
        row("MajorHead") = GetValue(text, "Major Head")
        row("MinorHead") = GetValue(text, "Minor Head")
        row("BankName") = GetValue(text, "Bank Name")
        row("BSRCode") = GetValue(text, "BSR code")
        row("ChallanNo") = GetValue(text, "Challan No")
        row("ModeOfPayment") = GetValue(text, "Mode of Payment")
        row("CIN") = GetValue(text, "CIN")

        ' The rupee sign and commas are removed. A non-numeric value leaves Amount as DBNull.
        Dim amt As String = GetValue(text, "Amount (in Rs.)").Replace("₹", "").Replace(",", "")
        If IsNumeric(amt) Then row("Amount") = Convert.ToDecimal(amt)

        Dim dDep As String = GetValue(text, "Date of Deposit")
        ' IsDate and Convert.ToDateTime both use the current culture, so day and month order
        ' follow that culture.
        If IsDate(dDep) Then row("DateOfDeposit") = Convert.ToDateTime(dDep)

        dDep = GetValue(text, "Tender Date")
        If IsDate(dDep) Then row("TenderDate") = Convert.ToDateTime(dDep)

        row("MajorHead") = GetValue(text, "Major Head")
        row("MinorHead") = GetValue(text, "Minor Head")
        row("BankName") = GetValue(text, "Bank Name")
        row("BSRCode") = GetValue(text, "BSR code")
        row("ChallanNo") = GetValue(text, "Challan No")
        row("ModeOfPayment") = GetValue(text, "Mode of Payment")
        row("TokenAckNo") = GetValue(text, "Token/Acknowledgment Number")
        row("Challanstatus") = GetValue(text, "Challan Status")
        row("Quarter") = GetValue(text, "Quarter")
        row("FormType") = GetValue(text, "Form Type")
        row("ConspStatus") = GetValue(text, "Consumption Status")
        row("ClaimedAmt") = GetValue(text, "Claimed Amount")
        row("ExcAmount") = GetValue(text, "Excess Claimed Amount")
        row("AvailAmt") = GetValue(text, "Available Amount")
        ' The breakup is read last. Any tax columns without a matching line stay DBNull.
        ReadTaxBreakup(text, row)

        dt.Rows.Add(row)

        Dim deductorTan As String = Trim(txtTAN.Text)
        If dt.Rows.Count > 0 Then
            ' The Int16 index limits this loop to 32767 table rows.
            For i As Int16 = 0 To dt.Rows.Count - 1
                If dt.Rows(i).Item("MinorHead").ToString.Contains("TDS/TCS") And deductorTan = dt.Rows(i).Item("TAN").ToString.Trim Then
                    If nextAvailableRowIndex >= sprChallan_Sheet1.RowCount - 1 Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                    ' Date columns are rendered with DateTime.ToString in the current culture,
                    ' including the time part, unlike the dd/MM/yyyy text written by the web
                    ' scrape.
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 1).Text = dt.Rows(i).Item("TenderDate").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 2).Text = dt.Rows(i).Item("BSRCode").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 3).Text = dt.Rows(i).Item("ChallanNo").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 4).Text = dt.Rows(i).Item("DateOfDeposit").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 5).Text = dt.Rows(i).Item("MajorHead").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 6).Text = dt.Rows(i).Item("MinorHead").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 7).Text = dt.Rows(i).Item("Amount").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 8).Text = dt.Rows(i).Item("Tax").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 9).Text = dt.Rows(i).Item("Surcharge").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 10).Text = dt.Rows(i).Item("Cess").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 11).Text = dt.Rows(i).Item("Interest").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 12).Text = dt.Rows(i).Item("Penalty").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 13).Text = dt.Rows(i).Item("234E").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 14).Text = dt.Rows(i).Item("FinancialYear").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 15).Text = dt.Rows(i).Item("Challanstatus").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 16).Text = dt.Rows(i).Item("TokenAckNo").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 17).Text = dt.Rows(i).Item("Quarter").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 18).Text = dt.Rows(i).Item("formtype").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 19).Text = dt.Rows(i).Item("conspstatus").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 20).Text = dt.Rows(i).Item("claimedAmt").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 21).Text = dt.Rows(i).Item("excAmount").ToString
                    sprChallan_Sheet1.Cells(nextAvailableRowIndex, 22).Text = dt.Rows(i).Item("availAmt").ToString
                    nextAvailableRowIndex = nextAvailableRowIndex + 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Single mode imports one chosen PDF. Bulk mode imports every *.pdf file directly in the
    ''' chosen folder, each through ImportSingleChallan, so a CIN repeated across files is skipped.
    ''' ChkBulkImport is ticked at the end in both modes, which makes later appends copy the tax
    ''' breakup columns.
    ''' </summary>
    Private Sub btnImportPDF_Click(sender As Object, e As EventArgs) Handles btnImportPDF.Click
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 50
        ' The grid is emptied and the layout applied before any dialog, so cancelling leaves an
        ' empty grid while challanDT keeps its old rows.
        ApplyMode(ImportMode.ChallanCSV)
        ' Single file mode
        If ChkBulkImport.Checked = False Then
            Dim ofd As New OpenFileDialog()
            ofd.Filter = "PDF Files (*.pdf)|*.pdf"
            ofd.Multiselect = False
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
            challanDT.Rows.Clear()
            Dim strFileName As String = ofd.FileName
            ImportSingleChallan(strFileName, challanDT)
        Else
            ' Bulk mode – select a folder
            Dim result As DialogResult = FolderBrowserDialog1.ShowDialog()

            If result <> DialogResult.OK Then Exit Sub
            challanDT.Rows.Clear()
            Cursor = Cursors.WaitCursor
            ' GetFiles without SearchOption looks only at the top folder; subfolders are not
            ' searched.
            Dim pdfFiles As String() = Directory.GetFiles(FolderBrowserDialog1.SelectedPath, "*.pdf")

            For Each pdfFile As String In pdfFiles
                ImportSingleChallan(pdfFile, challanDT)
                Application.DoEvents() ' Keeps UI responsive
            Next

            Cursor = Cursors.Default
        End If
        ' Success is judged by the grid, not by challanDT. PDFs for another TAN or a non-TDS/TCS
        ' head therefore count as no data.
        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
            GalreRen_TDS.ShowMessage("All challan PDFs imported successfully.")
        Else
            GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
        End If
        ChkBulkImport.Checked = True
    End Sub
    ''' <summary>
    ''' Saves the grid through SaveHtml under an .xls name, so the file content is HTML. Any error
    ''' is logged and reported through ClsError, and the handler then exits.
    ''' </summary>
    Private Sub CmenuExport_Click(sender As Object, e As EventArgs) Handles CmenuExport.Click
        On Error GoTo ErrorHandler
        Dim fd As SaveFileDialog = New SaveFileDialog
        fd.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
        fd.FilterIndex = 1
        fd.RestoreDirectory = True
        fd.FileName = "TDS_TCS_Challan_Details_" & txtTAN.Text
        If fd.ShowDialog() = DialogResult.OK Then
            sprChallan_Sheet1.SaveHtml(fd.FileName)
            GalreRen_TDS.ShowMessage("File Exported Successfully.")
        End If
ExitHandler:
        Exit Sub
ErrorHandler:
        Dim straMsgAction As String = "frmImportChallanFromCSI - CmenuExport_Click"
        ClsError.LogError(straMsgAction)
        ClsError.ReportErrors()
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Empties the grid to 50 rows and clears challanDT, without touching the mode or column
    ''' layout.
    ''' </summary>
    Private Sub ResetGrid()
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 50
        challanDT.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Records the mode, re-enables the import buttons, challan-type list and period inputs, then
    ''' applies the BIN layout or restores the saved challan layout.
    ''' </summary>
    Private Sub ApplyMode(mode As ImportMode)
        currentMode = mode
        btnImportCSV.Enabled = True
        btnImportBIN.Enabled = True
        chkBrowse.Enabled = True
        cboChallanType.Enabled = True
        mskPeriodFrom.Enabled = True
        mskPeriodTo.Enabled = True
        If mode = ImportMode.ViewBIN Then HideColumnsForBIN() Else RestoreChallanColumns()
    End Sub
    ''' <summary>
    ''' Public entry point that other forms can call to return this one to an empty grid with the
    ''' challan layout.
    ''' </summary>
    Public Sub ResetImportMode()
        ResetGrid()
        ApplyMode(ImportMode.None)
    End Sub
    ''' <summary>
    ''' Fallback used by btnImportCSV_Click when TracesToolEnabled is not 1. Nothing is cleared
    ''' unless a file is chosen. The Finally block restores the cursor even if parsing throws, and
    ''' the ChallanCSV layout is applied even when no rows were found.
    ''' </summary>
    Private Sub ImportChallanCsvFromDialog()
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "CSV Files (*.csv)|*.csv"
        ofd.Multiselect = False
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 50
        challanDT.Rows.Clear()
        Cursor = Cursors.WaitCursor
        Try
            ImportChallanCSV(ofd.FileName, challanDT)
        Finally
            Cursor = Cursors.Default
        End Try
        ApplyMode(ImportMode.ChallanCSV)
        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
            GalreRen_TDS.ShowMessage("Challan CSV imported successfully.")
        Else
            GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
        End If
    End Sub

    ''' <summary>
    ''' Fallback used by btnImportBIN_Click. ImportViewBINCSV applies the BIN column layout itself.
    ''' currentMode is not changed here because the caller sets it to ViewBIN beforehand.
    ''' </summary>
    Private Sub ImportBINFromDialog()
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "CSV Files (*.csv)|*.csv"
        ofd.Multiselect = False
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 50
        challanDT.Rows.Clear()

        Cursor = Cursors.WaitCursor
        Try
            ImportViewBINCSV(ofd.FileName, challanDT)
        Finally
            Cursor = Cursors.Default
        End Try
        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
            GalreRen_TDS.ShowMessage("BIN Details imported successfully.")
        Else
            GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
        End If
    End Sub
    ''' <summary>
    ''' Maps header names to positions, then turns each data line into a row of dt and a grid row
    ''' placed after the grid's current non-empty rows. A line with the same BSR code, challan
    ''' serial number and deposit date as an earlier row is skipped. Interest, penalty and the 234E
    ''' fee are set to 0 because they are not read from the CSV.
    ''' </summary>
    Public Sub ImportChallanCSV(csvPath As String, dt As DataTable)
        Dim allLines() As String = File.ReadAllLines(csvPath, Encoding.UTF8)
        ' An empty file leaves both grid and table untouched.
        If allLines.Length = 0 Then Exit Sub

        Dim headerFields As List(Of String) = ParseCsvLine(allLines(0))
        ' Header lookup ignores case and surrounding spaces. If a header name appears twice, the
        ' later position wins.
        Dim colIndex As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To headerFields.Count - 1
            colIndex(headerFields(i).Trim()) = i
        Next

        Dim deductorTan As String = Trim(txtTAN.Text)
        ' Appends after any rows already shown. The callers empty the grid first, so this is
        ' normally 0.
        Dim nextRow As Integer = sprChallan_Sheet1.NonEmptyRowCount

        For lineNo As Integer = 1 To allLines.Length - 1
            If String.IsNullOrWhiteSpace(allLines(lineNo)) Then Continue For
            Dim fields As List(Of String) = ParseCsvLine(allLines(lineNo))
            If fields.Count = 0 Then Continue For

            Dim bsrCode As String = GetCsvField(fields, colIndex, "BSR Code")
            ' The CSV's deposit date fills both TenderDate and DateOfDeposit below.
            Dim tenderDate As String = GetCsvField(fields, colIndex, "Date of Deposit")
            Dim challanSerialNo As String = GetCsvField(fields, colIndex, "Challan Serial Number")
            Dim amtText As String = GetCsvField(fields, colIndex, "Challan Amount").Replace("₹", "").Replace(",", "")
            Dim minorHead As String = GetCsvField(fields, colIndex, "Minor Head")
            Dim majorHead As String = GetCsvField(fields, colIndex, "Major Head")
            Dim base As String = GetCsvField(fields, colIndex, "Base Tax")
            Dim surcharge As String = GetCsvField(fields, colIndex, "Surcharge")
            Dim cess As String = GetCsvField(fields, colIndex, "Cess")
            Dim finYear As String = GetCsvField(fields, colIndex, "Tax/Financial Year")
            Dim tokenAcknNo As String = GetCsvField(fields, colIndex, "Token/Acknowledgment Number")
            Dim challanstatus As String = GetCsvField(fields, colIndex, "Challan Status")
            Dim quarter As String = GetCsvField(fields, colIndex, "Quarter")
            Dim formType As String = GetCsvField(fields, colIndex, "Form Type")
            Dim consCstatus As String = GetCsvField(fields, colIndex, "Consumption Status")

            Dim claimedAmt As String = GetCsvField(fields, colIndex, "Claimed Amount")
            Dim excAmount As String = GetCsvField(fields, colIndex, "Excess Claimed Amount")
            Dim availAmt As String = GetCsvField(fields, colIndex, "Available Amount")
            ' The date key is the parsed DateTime's ToString, which matches how a stored Date
            ' renders, so equal dates compare equal. An unparseable date gives "", which matches
            ' rows whose DateOfDeposit is DBNull.
            If IsDuplicateChallan(dt, bsrCode, challanSerialNo, If(IsDate(tenderDate), Convert.ToDateTime(tenderDate).ToString(), "")) Then Continue For

            Dim row As DataRow = dt.NewRow()
            ' The TAN is taken from txtTAN, not from the file, so the TAN check further down
            ' always passes and every kept line is shown.
            row("TAN") = deductorTan
            row("Name") = ""
            row("AssessmentYear") = ""
            row("FinancialYear") = finYear
            row("MajorHead") = majorHead
            row("MinorHead") = minorHead
            row("BankName") = ""
            row("BSRCode") = bsrCode
            row("ChallanNo") = challanSerialNo
            row("ModeOfPayment") = ""
            row("CIN") = ""
            row("Challanstatus") = challanstatus
            row("TokenAckNo") = tokenAcknNo
            row("Quarter") = quarter
            row("formtype") = formType
            row("conspstatus") = consCstatus
            row("claimedAmt") = claimedAmt
            row("excAmount") = excAmount
            row("availAmt") = availAmt

            If IsNumeric(amtText) Then row("Amount") = Convert.ToDecimal(amtText)
            If IsDate(tenderDate) Then row("DateOfDeposit") = Convert.ToDateTime(tenderDate)
            If IsDate(tenderDate) Then row("TenderDate") = Convert.ToDateTime(tenderDate)

            ' Breakup values that are not numeric stay DBNull and show as empty text.
            If IsNumeric(base) Then row("Tax") = Convert.ToDecimal(base)
            If IsNumeric(surcharge) Then row("Surcharge") = Convert.ToDecimal(surcharge)
            If IsNumeric(cess) Then row("Cess") = Convert.ToDecimal(cess)
            row("Interest") = 0
            row("Penalty") = 0
            row("234E") = 0
            dt.Rows.Add(row)

            If deductorTan = row("TAN").ToString.Trim Then
                ' Grid layout used by both CSV imports and the PDF import: 1 tender date, 2 BSR
                ' code, 3 challan number, 4 deposit date, 5-6 major and minor head, 7 amount, 8-13
                ' tax breakup, 14 financial year, 15 status, 16 token, 17 quarter, 18 form type,
                ' 19 consumption status, and 20-22 claimed, excess and available amounts.
                If nextRow >= sprChallan_Sheet1.RowCount - 1 Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                sprChallan_Sheet1.Cells(nextRow, 1).Text = row("TenderDate").ToString
                sprChallan_Sheet1.Cells(nextRow, 2).Text = row("BSRCode").ToString
                sprChallan_Sheet1.Cells(nextRow, 3).Text = row("ChallanNo").ToString
                sprChallan_Sheet1.Cells(nextRow, 4).Text = row("DateOfDeposit").ToString
                sprChallan_Sheet1.Cells(nextRow, 5).Text = row("MajorHead").ToString
                sprChallan_Sheet1.Cells(nextRow, 6).Text = row("MinorHead").ToString
                sprChallan_Sheet1.Cells(nextRow, 7).Text = row("Amount").ToString
                sprChallan_Sheet1.Cells(nextRow, 8).Text = row("Tax").ToString
                sprChallan_Sheet1.Cells(nextRow, 9).Text = row("Surcharge").ToString
                sprChallan_Sheet1.Cells(nextRow, 10).Text = row("Cess").ToString
                sprChallan_Sheet1.Cells(nextRow, 11).Text = row("Interest").ToString
                sprChallan_Sheet1.Cells(nextRow, 12).Text = row("Penalty").ToString
                sprChallan_Sheet1.Cells(nextRow, 13).Text = row("234E").ToString
                sprChallan_Sheet1.Cells(nextRow, 14).Text = row("FinancialYear").ToString
                sprChallan_Sheet1.Cells(nextRow, 15).Text = row("Challanstatus").ToString
                sprChallan_Sheet1.Cells(nextRow, 16).Text = row("TokenAckNo").ToString
                sprChallan_Sheet1.Cells(nextRow, 17).Text = row("Quarter").ToString
                sprChallan_Sheet1.Cells(nextRow, 18).Text = row("formtype").ToString
                sprChallan_Sheet1.Cells(nextRow, 19).Text = row("conspstatus").ToString
                sprChallan_Sheet1.Cells(nextRow, 20).Text = row("claimedAmt").ToString
                sprChallan_Sheet1.Cells(nextRow, 21).Text = row("excAmount").ToString
                sprChallan_Sheet1.Cells(nextRow, 22).Text = row("availAmt").ToString

                nextRow += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts the ticked rows and stops with a message if there are none. It then picks the target
    ''' form by lblForm.Text, refuses a Revised return, and writes each ticked row after the
    ''' target's non-empty rows, marked as a book adjustment.
    ''' </summary>
    Private Sub AppendBINDetails()
        Dim targetSheet As SheetView = Nothing
        Dim targetReturnType As String = ""
        Dim selectedSheets As Integer = 0
        Dim i As Integer
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If sprChallan_Sheet1.Cells(i, 0).Value = True Then selectedSheets += 1
        Next

        If selectedSheets = 0 Then
            GalreRen_TDS.ShowErrorMessage("Please select at least one record.")
            Exit Sub
        End If
        Select Case lblForm.Text
            Case "140_26Q"
                targetSheet = frmReturnForm140_26QObject.sprChallan_Sheet1
                targetReturnType = frmReturnForm140_26QObject.cboReturnType.Text
            Case "143_27EQ"
                targetSheet = frmReturnForm143_27EQObject.sprChallan_Sheet1
                targetReturnType = frmReturnForm143_27EQObject.cboReturnType.Text
            Case "144_27Q"
                targetSheet = frmReturnForm144_27QObject.sprChallan_Sheet1
                targetReturnType = frmReturnForm144_27QObject.cboReturnType.Text
            Case "138_24Q"
                targetSheet = frmReturnForm138_24QObject.sprChallan_Sheet1
                targetReturnType = frmReturnForm138_24QObject.cboReturnType.Text
        End Select
        ' An unrecognised form label ends the method without a message.
        If targetSheet Is Nothing Then Exit Sub

        If targetReturnType = "Revised" Then
            MsgBox("Return type of the Form " & lblForm.Text & " must be Original", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim nextAvailableRowIndex As Integer = targetSheet.NonEmptyRowCount
        Dim appendCount As Integer = 0
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If sprChallan_Sheet1.Cells(i, 0).Value = True Then
                If nextAvailableRowIndex >= targetSheet.RowCount - 1 Then
                    targetSheet.RowCount = targetSheet.RowCount + 1
                End If
                targetSheet.Cells(nextAvailableRowIndex, 1).Text = sprChallan_Sheet1.Cells(i, 7).Text    ' Transfer Voucher Amount
                targetSheet.Cells(nextAvailableRowIndex, 9).Text = sprChallan_Sheet1.Cells(i, 2).Text    ' Receipt No.
                targetSheet.Cells(nextAvailableRowIndex, 11).Text = sprChallan_Sheet1.Cells(i, 3).Text    ' DDO Serial No.
                targetSheet.Cells(nextAvailableRowIndex, 13).Text = sprChallan_Sheet1.Cells(i, 1).Text    ' Transfer Voucher Date
                targetSheet.Cells(nextAvailableRowIndex, 7).Text = "B - Book Adustment"    ' Select as BIN
                nextAvailableRowIndex = nextAvailableRowIndex + 1
                appendCount = appendCount + 1
                blnChallanExist = True
                sprChallan_Sheet1.Rows(i).BackColor = Color.LightGreen
            End If
        Next
        If appendCount = 0 Then
            GalreRen_TDS.ShowErrorMessage("Please select at least one BIN record.")
            Exit Sub
        End If
        GalreRen_TDS.ShowMessage("BIN Details Appended Successfully in Form No. " & lblForm.Text)
    End Sub
    ''' <summary>
    ''' Reads a BIN CSV the same way ImportChallanCSV reads challans, but reuses the challan
    ''' columns. The receipt number goes to BSRCode, the DDO serial number to ChallanNo, the form
    ''' type to MinorHead, and the voucher amount to both Amount and Tax. Repeats are judged on
    ''' receipt number, DDO serial number and voucher date.
    ''' </summary>
    Public Sub ImportViewBINCSV(csvPath As String, dt As DataTable)
        ' View BIN Details CSV  –  map only BIN-relevant fields
        Dim allLines() As String = File.ReadAllLines(csvPath, Encoding.UTF8)
        If allLines.Length = 0 Then Exit Sub
        Dim headerFields As List(Of String) = ParseCsvLine(allLines(0))
        Dim colIndex As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To headerFields.Count - 1
            colIndex(headerFields(i).Trim()) = i
        Next

        sprChallan_Sheet1.Columns(0).Visible = True
        Dim deductorTan As String = Trim(txtTAN.Text)
        Dim nextRow As Integer = sprChallan_Sheet1.NonEmptyRowCount

        For lineNo As Integer = 1 To allLines.Length - 1
            If String.IsNullOrWhiteSpace(allLines(lineNo)) Then Continue For

            Dim fields As List(Of String) = ParseCsvLine(allLines(lineNo))
            If fields.Count = 0 Then Continue For

            ' Extract only BIN-relevant values from the CSV fields
            Dim receiptNo As String = GetCsvField(fields, colIndex, "Receipt Number of 24G/24G25").Trim()
            Dim transferVoucherDate As String = GetCsvField(fields, colIndex, "Transfer Voucher Date").Trim()
            Dim ddoSerialNo As String = GetCsvField(fields, colIndex, "DDO Serial Number").Trim()
            Dim typeOfForm As String = GetCsvField(fields, colIndex, "Type of Form").Trim()
            Dim transferVoucherAmt As String = GetCsvField(fields, colIndex, "Transfer Voucher Amount").Replace("₹", "").Replace(",", "").Trim()
            Dim BinStaus As String = GetCsvField(fields, colIndex, "BIN Status").Trim()
            Dim dDep As DateTime
            ' The voucher date must match dd/MM/yyyy exactly; a one-digit day or month fails. When
            ' it fails, both date fields and grid columns 1 and 4 stay empty.
            Dim validDate As Boolean = DateTime.TryParseExact(transferVoucherDate, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, dDep)

            ' dDep.ToString() gives the same text that the stored Date renders as, so an equal
            ' date on an earlier row is detected.
            If IsDuplicateChallan(dt, receiptNo, ddoSerialNo, If(validDate, dDep.ToString(), "")) Then Continue For

            Dim row As DataRow = dt.NewRow()
            row("TAN") = deductorTan
            row("MinorHead") = typeOfForm
            row("BSRCode") = receiptNo
            row("ChallanNo") = ddoSerialNo
            row("Challanstatus") = BinStaus
            ' The colon joins two statements inside one single-line If, so Amount and Tax are both
            ' set only when the value is numeric. InvariantCulture reads "." as the decimal point.
            If IsNumeric(transferVoucherAmt) Then row("Amount") = Convert.ToDecimal(transferVoucherAmt, CultureInfo.InvariantCulture) : row("Tax") = Convert.ToDecimal(transferVoucherAmt, CultureInfo.InvariantCulture)
            If validDate = True Then row("DateOfDeposit") = dDep ' Transfer Voucher Date is available
            If validDate = True Then row("TenderDate") = dDep ' Transfer Voucher Date is available
            dt.Rows.Add(row)
            If deductorTan = row("TAN").ToString.Trim Then      ' Display records for current deductor TAN No. In Window.
                If nextRow >= sprChallan_Sheet1.RowCount - 1 Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                ' This line clears the cell, and the next line fills it only with a valid date.
                ' Column 1 is hidden in BIN mode, but AppendBINDetails reads the voucher date
                ' from it.
                sprChallan_Sheet1.Cells(nextRow, 1).Text = ""
                If validDate = True Then sprChallan_Sheet1.Cells(nextRow, 1).Text = dDep.ToString("dd/MM/yyyy")
                sprChallan_Sheet1.Cells(nextRow, 2).Text = row("BSRCode").ToString
                sprChallan_Sheet1.Cells(nextRow, 3).Text = row("ChallanNo").ToString
                ' Column 4 gets the same voucher date as column 1. Column 4 stays visible in the
                ' BIN layout.
                If validDate = True Then sprChallan_Sheet1.Cells(nextRow, 4).Text = dDep.ToString("dd/MM/yyyy")
                sprChallan_Sheet1.Cells(nextRow, 6).Text = row("MinorHead").ToString
                sprChallan_Sheet1.Cells(nextRow, 7).Text = row("Amount").ToString
                sprChallan_Sheet1.Cells(nextRow, 8).Text = row("Tax").ToString
                sprChallan_Sheet1.Cells(nextRow, 15).Text = row("Challanstatus").ToString
                nextRow = nextRow + 1
            End If
        Next
        ' Hide non-BIN columns
        HideColumnsForBIN()
    End Sub
    ''' <summary>
    ''' Applies the saved header text and visibility by column index. Columns with no saved entry
    ''' are left as they are.
    ''' </summary>
    Private Sub RestoreChallanColumns()
        For i As Integer = 0 To sprChallan_Sheet1.ColumnCount - 1
            If originalVisible.ContainsKey(i) Then sprChallan_Sheet1.Columns(i).Visible = originalVisible(i)
            If originalHeaders.ContainsKey(i) Then sprChallan_Sheet1.ColumnHeader.Cells(0, i).Text = originalHeaders(i)
        Next
    End Sub
    ''' <summary>
    ''' Shows only the columns in keepColumnIndex plus the tick-box column 0, then relabels the kept
    ''' columns. Their challan headers come back only through RestoreChallanColumns.
    ''' </summary>
    Private Sub HideColumnsForBIN()
        ' Columns to keep for View BIN Details import
        Dim keepColumnIndex As Integer() = {
        2,   ' Receipt Number of 24G/24G25
        3,   ' DDO Serial Number
        4,   ' Transfer Voucher Date
        6,   ' Type of Form
        7,   ' Transfer Voucher Amount
        15}  ' BIN Status
        For i As Integer = 0 To sprChallan_Sheet1.ColumnCount - 1
            ' A non-negative IndexOf means the column is in the keep list.
            sprChallan_Sheet1.Columns(i).Visible = Array.IndexOf(keepColumnIndex, i) >= 0
        Next

        sprChallan_Sheet1.Columns(0).Visible = True
        sprChallan_Sheet1.ColumnHeader.Cells(0, 2).Text = "Receipt No. of 24G"
        sprChallan_Sheet1.ColumnHeader.Cells(0, 3).Text = "DDO Serial No."
        sprChallan_Sheet1.ColumnHeader.Cells(0, 4).Text = "Transfer Voucher Date"
        sprChallan_Sheet1.ColumnHeader.Cells(0, 6).Text = "Nature of Payment"
        sprChallan_Sheet1.ColumnHeader.Cells(0, 7).Text = "Transfer Voucher Amount"
        sprChallan_Sheet1.ColumnHeader.Cells(0, 15).Text = "BIN Status"

    End Sub
    ''' <summary>
    ''' Returns the trimmed field at the header's position. It returns "" when the header is absent
    ''' or the line is shorter; for example, a 5-field line asked for position 7 gives "".
    ''' </summary>
    Private Function GetCsvField(ByVal fields As List(Of String), ByVal colIndex As Dictionary(Of String, Integer), ByVal headerName As String) As String
        Dim i As Integer
        If colIndex.TryGetValue(headerName, i) AndAlso i < fields.Count Then Return fields(i).Trim()
        Return ""
    End Function
    ''' <summary>
    ''' Splits one line on commas outside double quotes. Quote characters are dropped, and a doubled
    ''' quote inside a quoted field becomes one quote. For example, a,"b,c","d""e" gives the fields
    ''' [a], [b,c] and [d"e]. The result always has at least one field, so an empty line gives one
    ''' empty string.
    ''' </summary>
    Private Function ParseCsvLine(ByVal line As String) As List(Of String)
        Dim result As New List(Of String)()
        Dim current As New StringBuilder()
        Dim inQuotes As Boolean = False

        For i As Integer = 0 To line.Length - 1
            Dim c As Char = line(i)
            If inQuotes Then
                If c = ChrW(34) Then
                    If i + 1 < line.Length AndAlso line(i + 1) = ChrW(34) Then
                        current.Append(ChrW(34))
                        ' Steps past the second quote of the pair so it is not read as the closing
                        ' quote.
                        i += 1
                    Else
                        inQuotes = False
                    End If
                Else
                    current.Append(c)
                End If
            Else
                If c = ChrW(34) Then
                    inQuotes = True
                ElseIf c = ","c Then
                    result.Add(current.ToString())
                    current.Clear()
                Else
                    current.Append(c)
                End If
            End If
        Next
        ' Adds the last field, which has no trailing comma after it.
        result.Add(current.ToString())
        Return result
    End Function

    ''' <summary>
    ''' Scans every row and compares the trimmed BSR code, challan number and date text, so the cost
    ''' grows with the table. The date is compared as text, so callers pass the form that a stored
    ''' Date renders as, or "" for no date.
    ''' </summary>
    Private Function IsDuplicateChallan(ByVal dt As DataTable, ByVal bsrCode As String, ByVal challanNo As String, ByVal dateOfDeposit As String) As Boolean
        For Each row As DataRow In dt.Rows
            If row("BSRCode").ToString().Trim() = bsrCode.Trim() AndAlso
           row("ChallanNo").ToString().Trim() = challanNo.Trim() AndAlso
           row("DateOfDeposit").ToString().Trim() = dateOfDeposit.Trim() Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub chkShowPassword_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowPassword.CheckedChanged
        ' Character 0 shows the typed text; character 42, the asterisk, masks it.
        If chkShowPassword.Checked Then txtPassword.PasswordChar = ChrW(0) Else txtPassword.PasswordChar = ChrW(42)
    End Sub
    Private Sub chkBrowse_CheckedChanged(sender As Object, e As EventArgs) Handles chkBrowse.CheckedChanged
        ' The caption tells the user whether btnImportCSV will open a file or download from the
        ' portal.
        If chkBrowse.Checked Then btnImportCSV.Text = "Import Challan CSV File" Else btnImportCSV.Text = "Import Challan From Traces"
    End Sub
    Private Sub chkBrowseBIN_CheckedChanged(sender As Object, e As EventArgs) Handles chkBrowseBIN.CheckedChanged
        ' Same caption switch as above, for the BIN button.
        If chkBrowseBIN.Checked Then btnImportBIN.Text = "Import BIN Details CSV File" Else btnImportBIN.Text = "Import BIN Details From Traces"
    End Sub
    ''' <summary>
    ''' With chkBrowse ticked, it imports a chosen challan CSV and applies the ChallanCSV or None
    ''' layout depending on whether rows appeared. Otherwise, when TracesToolEnabled is 1, it gets a
    ''' token and downloads challan details for the period through TDownloadChallanDetails. It then
    ''' writes the returned base64 file into tempfolder under the startup path and imports it as a
    ''' challan CSV. When the tool is not enabled, it uses ImportChallanCsvFromDialog.
    ''' </summary>
    Private Async Sub btnImportCSV_Click(sender As Object, e As EventArgs) Handles btnImportCSV.Click
        Dim ErrMsg As String = ""

        ' The login form and its captcha are prepared here, but the form is shown only when no
        ' stored token comes back.
        Dim objData As New frmLoginTraces
        objData.GenerateNewCaptcha()
        objData.txtUserID.Text = frmAssesseeIndex.txtTAN.Text
        objData.txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text

        If chkBrowse.Checked Then
            Dim ofd As New OpenFileDialog()
            ofd.Filter = "CSV Files (*.csv)|*.csv"
            ofd.Multiselect = False
            If ofd.ShowDialog() = DialogResult.OK Then
                sprChallan_Sheet1.RowCount = 0
                sprChallan_Sheet1.RowCount = 50
                challanDT.Rows.Clear()
                ResetGrid()
                Cursor = Cursors.WaitCursor
                Try
                    ImportChallanCSV(ofd.FileName, challanDT)
                Finally
                    Cursor = Cursors.Default
                End Try
                If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
                    ApplyMode(ImportMode.ChallanCSV)
                    GalreRen_TDS.ShowMessage("Challan CSV imported successfully.")
                Else
                    ApplyMode(ImportMode.None)
                    GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
                End If
            End If
            Exit Sub
        End If
        Try
            If GalreRen_TDS.TracesToolEnabled = 1 Then
                Dim TPTResp As New TxnRespWT
                TPTResp = Await GalreRen_TDS.GetTPTTokenFromDB(GalreRen_TDS.lnAssesseeNo)

                If TPTResp.IsSuccess = False Then
                    ' ErrMsg carries the access token, not an error text. It is read from the
                    ' dialog whether or not OK was pressed, and an empty value skips the download.
                    If objData.ShowDialog() = DialogResult.OK Then
                        ErrMsg = objData.TAToken
                        frmLoginTraces.Close()
                    End If
                    ErrMsg = objData.TAToken
                Else
                    ErrMsg = TPTResp.AT
                End If

                If String.IsNullOrEmpty(ErrMsg) = False Then

                    Dim jsonResp As New TxnRespWObj(Of TChCsvResp)

                    ' Index 1 requests partially claimed challans. Index 0 and every other index,
                    ' including -1 when nothing is selected, request unclaimed ones.
                    If cboChallanType.SelectedIndex = 0 Then
                        ' The period is sent with "/" replaced by "-".
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadChallanDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.Unclaimed)
                    ElseIf cboChallanType.SelectedIndex = 1 Then
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadChallanDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.PartiallyClaimed)
                    Else
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadChallanDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.Unclaimed)
                    End If

                    If jsonResp.IsSuccess = True And Not IsNothing(jsonResp.RespObj) Then

                        If Directory.Exists(Application.StartupPath & "\tempfolder") = False Then
                            Directory.CreateDirectory(Application.StartupPath & "\tempfolder")
                        End If

                        ' Path.GetFileName keeps only the name part of the returned file name, so
                        ' the file is written inside tempfolder. A file of the same name there is
                        ' overwritten.
                        Dim strFileName As String = Application.StartupPath & "\tempfolder\" & Path.GetFileName(jsonResp.RespObj.fileName)
                        File.WriteAllBytes(strFileName, System.Convert.FromBase64String(jsonResp.RespObj.base64Data))

                        sprChallan_Sheet1.RowCount = 0
                        sprChallan_Sheet1.RowCount = 50
                        challanDT.Rows.Clear()
                        ImportChallanCSV(strFileName, challanDT)
                        ApplyMode(ImportMode.ChallanCSV)
                        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
                            GalreRen_TDS.ShowMessage("Challan CSV imported successfully.")
                        Else
                            GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
                        End If

                    Else
                        ' The message names the type that was requested. An empty selection is
                        ' described as Unclaimed because that is what was sent.
                        If cboChallanType.Text = "" Then
                            GalreRen_TDS.ShowErrorMessage("No records found record for Unclaimed.")
                        Else
                            GalreRen_TDS.ShowErrorMessage("No records found record for " + cboChallanType.Text)
                        End If

                    End If
                End If
            Else
                ImportChallanCsvFromDialog()
            End If
        Catch ex As Exception
            ' Any exception from the token lookup, download, base64 decode, file write or CSV
            ' parse ends up here as a message.
            GalreRen_TDS.ShowErrorMessage(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Mirror of btnImportCSV_Click for BIN details. It uses chkBrowseBIN, TDownloadBINDetails and
    ''' ImportViewBINCSV, and the same cboChallanType mapping selects unclaimed or partially claimed
    ''' records.
    ''' </summary>
    Private Async Sub btnImportBIN_Click(sender As Object, e As EventArgs) Handles btnImportBIN.Click
        Dim ErrMsg As String = ""
        Dim objData As New frmLoginTraces
        objData.GenerateNewCaptcha()
        objData.txtUserID.Text = frmAssesseeIndex.txtTAN.Text
        objData.txtPassword.Text = frmAssesseeIndex.txtTRACESPassword.Text
        ' Set before any dialog, so from here on the append button routes to AppendBINDetails even
        ' if the import is cancelled or finds nothing.
        currentMode = ImportMode.ViewBIN

        If chkBrowseBIN.Checked = True Then
            Dim ofd As New OpenFileDialog()
            ofd.Filter = "CSV Files (*.csv)|*.csv"
            ofd.Multiselect = False
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
            ResetGrid()
            sprChallan_Sheet1.RowCount = 0
            sprChallan_Sheet1.RowCount = 50
            challanDT.Rows.Clear()
            Cursor = Cursors.WaitCursor
            Try
                ImportViewBINCSV(ofd.FileName, challanDT)
            Finally
                Cursor = Cursors.Default
            End Try
            If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
                ApplyMode(ImportMode.ViewBIN)
                GalreRen_TDS.ShowMessage("View BIN Details CSV imported successfully.")
            Else
                ' When no rows were shown, the file branch falls back to the challan layout and
                ' the None mode.
                ApplyMode(ImportMode.None)
                GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
            End If
            Exit Sub
        End If

        Try
            If GalreRen_TDS.TracesToolEnabled = 1 Then
                Dim TPTResp As New TxnRespWT
                TPTResp = Await GalreRen_TDS.GetTPTTokenFromDB(GalreRen_TDS.lnAssesseeNo)

                If TPTResp.IsSuccess = False Then
                    If objData.ShowDialog() = DialogResult.OK Then
                        ErrMsg = objData.TAToken
                        frmLoginTraces.Close()
                    End If
                    ErrMsg = objData.TAToken
                Else
                    ErrMsg = TPTResp.AT
                End If

                If String.IsNullOrEmpty(ErrMsg) = False Then

                    Dim jsonResp As New TxnRespWObj(Of TChCsvResp)

                    If cboChallanType.SelectedIndex = 0 Then
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadBINDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.Unclaimed)
                    ElseIf cboChallanType.SelectedIndex = 1 Then
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadBINDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.PartiallyClaimed)
                    Else
                        jsonResp = Await GalreRen_TDS.GalreRenUtility.TDownloadBINDetails(txtUserID.Text, txtPassword.Text, txtTAN.Text, ErrMsg, mskPeriodFrom.Text.Replace("/", "-"), mskPeriodTo.Text.Replace("/", "-"), CCType.Unclaimed)
                    End If
                    If jsonResp.IsSuccess = True And Not IsNothing(jsonResp.RespObj) Then
                        If Directory.Exists(Application.StartupPath & "\tempfolder") = False Then
                            Directory.CreateDirectory(Application.StartupPath & "\tempfolder")
                        End If

                        Dim strFileName As String = Application.StartupPath & "\tempfolder\" & Path.GetFileName(jsonResp.RespObj.fileName)
                        File.WriteAllBytes(strFileName, System.Convert.FromBase64String(jsonResp.RespObj.base64Data))
                        sprChallan_Sheet1.RowCount = 0
                        sprChallan_Sheet1.RowCount = 50
                        challanDT.Rows.Clear()
                        ' Unlike the file branch, this download branch does not call ApplyMode.
                        ' ImportViewBINCSV hides the columns itself, and currentMode is already
                        ' ViewBIN.
                        ImportViewBINCSV(strFileName, challanDT)

                        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
                            GalreRen_TDS.ShowMessage("BIN Details imported successfully.")
                        Else
                            GalreRen_TDS.ShowErrorMessage("Data not found for This TAN No. " & txtTAN.Text)
                        End If

                    Else
                        If cboChallanType.Text = "" Then
                            GalreRen_TDS.ShowErrorMessage("No records found record for Unclaimed.")
                        Else
                            GalreRen_TDS.ShowErrorMessage("No records found record for " + cboChallanType.Text)
                        End If

                    End If
                End If
            Else
                ' Fallback when the download tool is not enabled. That path does not change the
                ' mode set above.
                ImportBINFromDialog()
            End If
        Catch ex As Exception
            GalreRen_TDS.ShowErrorMessage(ex.Message)
        End Try

    End Sub
End Class
