' Supports a salary TDS return form: it refreshes PAN verification flags from the deductee master,
' opens the annual salary form, starts income tax portal logins, and shows and applies FVU
' validation errors. For the error flow, picFVUError_Click and FVUErrorValidation first look for a
' Form 27A PDF named from the TAN, quarter and year, which counts as a clean run. If that PDF is
' absent, they load the HTML error table into sprErrorFile through LoadErrorFromHtml.
' checkFVUError then reads the text report and colours matching rows in the challan grid, the
' transaction grid and the annual salary grid. It does nothing until the error grid has non-empty
' rows, so the HTML must be loaded first. btnValidate_Click clears the column 32 marks and runs
' the check again.
Imports FarPoint.Win.Spread
Imports System.IO
Imports HtmlAgilityPack

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the Id (column 0) of each candidate row into a comma list such as "12, 15, 20". It
    ''' then reads those ids from the year's transaction table and sets PANFlag from the deductee
    ''' master's PANVerified value. Finally it saves the table and reloads the grid. Any runtime
    ''' error is shown in a message box and the method exits.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        On Error GoTo err_Renamed
        Dim lnCtr As Integer
        Dim strSql As String, strPANFlagId As String
        ' Both selections are required; if either combo has nothing selected, nothing is read or
        ' written.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The returned indexes are the rows that pass the active row filter. When the call returns
        ' Nothing, the code below scans every non-empty row instead.
        Dim MyView As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim pRowIndex() As Integer
        pRowIndex = MyView.GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strPANFlagId = ""
            If pRowIndex Is Nothing Then
                For lnCtr = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        ' A row qualifies when its flag in column 5 is not "Y" and column 4 holds
                        ' a real value: not blank, "PANINVALID", "PANAPPLIED" or "PANNOTAVBL".
                        ' Revised returns also require "Add" in column 1.
                        If (sprTransDetails_Sheet1.Cells(lnCtr, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(lnCtr, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "") Then
                            If strPANFlagId = "" Then
                                strPANFlagId = sprTransDetails_Sheet1.Cells(lnCtr, 0).Text
                            Else
                                strPANFlagId = strPANFlagId & ", " & sprTransDetails_Sheet1.Cells(lnCtr, 0).Text
                            End If
                        End If
                    Else
                        If (sprTransDetails_Sheet1.Cells(lnCtr, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(lnCtr, 4).Text <> "") Then
                            If strPANFlagId = "" Then
                                strPANFlagId = sprTransDetails_Sheet1.Cells(lnCtr, 0).Text
                            Else
                                strPANFlagId = strPANFlagId & ", " & sprTransDetails_Sheet1.Cells(lnCtr, 0).Text
                            End If
                        End If
                    End If
                Next lnCtr
            Else
                ' Same tests as the unfiltered loop, but only the filtered-in row indexes are
                ' visited, so hidden rows are never collected.
                For lnCtr = 0 To pRowIndex.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If (sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "") Then
                            If strPANFlagId = "" Then
                                strPANFlagId = sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 0).Text
                            Else
                                strPANFlagId = strPANFlagId & ", " & sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 0).Text
                            End If
                        End If
                    Else
                        If (sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 4).Text <> "") Then
                            If strPANFlagId = "" Then
                                strPANFlagId = sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 0).Text
                            Else
                                strPANFlagId = strPANFlagId & ", " & sprTransDetails_Sheet1.Cells(pRowIndex(lnCtr), 0).Text
                            End If
                        End If
                    End If
                Next
            End If
            If strPANFlagId <> "" Then 'If selected records have PAN Verification Flag is Y
                If strPANFlagId <> "" Then
                    ' Runs before the dtPAN lookups below.
                    Call LoadDeducteeMaster()
                    Dim strTableNameTrans As String
                    ' The table name depends on the backend flag. For lblFY "2023-2024" it becomes
                    ' "[TDS_SalaryTDSTransaction_2023-2024]", or
                    ' "TDS_SalaryTDSTransaction_2023_2024" with the hyphen replaced.
                    If blnIsMySql = False Then
                        strTableNameTrans = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
                    Else
                        strTableNameTrans = "TDS_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
                    End If
                    ' Each id passes through Val, CLng and CStr, so the IN list holds only
                    ' integers. " 15" becomes "15", and text that does not start with a digit
                    ' becomes "0".
                    Dim strIds() As String = Split(strPANFlagId, ",")
                    For lnCtr = 0 To strIds.Length - 1
                        strIds(lnCtr) = CStr(CLng(Val(strIds(lnCtr))))
                    Next
                    strPANFlagId = Join(strIds, ", ")
                    ' The same SQL string and the edited table are later handed to UpdateDataSet,
                    ' so only Id, PAN and PANFlag take part in the write.
                    strSql = "Select Id,PAN,PANFlag From " & strTableNameTrans & " Where ID In(" & strPANFlagId & ")"
                    Dim adpChange As SqlClient.SqlDataAdapter
                    adpChange = New SqlClient.SqlDataAdapter(strSql, cnTPTDS)
                    Dim dsChange As DataTable
                    dsChange = New DataTable
                    adpChange.Fill(dsChange)
                    Dim drChange As DataRow
                    For lnCtr = 0 To dsChange.Rows.Count - 1
                        drChange = dsChange.Rows(lnCtr)
                        ' A PAN absent from dtPAN leaves its row unchanged. A match sets "Y" when
                        ' PANVerified is 1 and "N" for any other value.
                        If dtPAN.Select("PAN='" & drChange("PAN").ToString & "'").Length > 0 Then
                            drChange("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & drChange("PAN").ToString & "'")(0).Item("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    UpdateDataSet(strSql, dsChange)
                End If
            End If
            ' The reload and success message also run when no row qualified and nothing was
            ' written.
            Call LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.")
        Else
            Exit Sub
        End If
ExitSub:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitSub
    End Sub
    ''' <summary>
    ''' Opens the annual salary form for Q4 only, passing the return type, assessee number, FY and
    ''' deductor name, and sharing this form's MDI parent. Any other quarter just shows a message.
    ''' </summary>
    Private Sub btnSalaryAnnexureOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexureOld.Click
        On Error GoTo err_Renamed
        ' Compares the FY labels as strings. This orders them correctly because both start with
        ' the four-digit year: "2017-2018" opens the older form, while "2018-2019" and later open
        ' the FY1819 form.
        If lblFY.Text < "2018-2019" Then
            If cboQuarter.Text = "Q4" Then
                frmAnnualSalaryComputation.MdiParent = Me.MdiParent
                frmAnnualSalaryComputation.lblReturnType.Text = cboReturnType.Text
                frmAnnualSalaryComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                frmAnnualSalaryComputation.lblFY.Text = lblFY.Text
                frmAnnualSalaryComputation.lblDeductorName.Text = strAssesseeName
                frmAnnualSalaryComputation.Show()
                frmAnnualSalaryComputation.BringToFront()
            Else
                MsgBox("Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4", MsgBoxStyle.Information)
            End If
        Else
            If cboQuarter.Text = "Q4" Then
                frmAnnualSalaryComputationFY1819.MdiParent = Me.MdiParent
                frmAnnualSalaryComputationFY1819.lblReturnType.Text = cboReturnType.Text
                frmAnnualSalaryComputationFY1819.lblAssesseeNo.Text = lnAssesseeNo.ToString
                frmAnnualSalaryComputationFY1819.lblFY.Text = lblFY.Text
                frmAnnualSalaryComputationFY1819.lblDeductorName.Text = strAssesseeName
                frmAnnualSalaryComputationFY1819.Show()
                frmAnnualSalaryComputationFY1819.BringToFront()
            Else
                MsgBox("Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4", MsgBoxStyle.Information)
            End If
        End If
ExitSub:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : btnSalaryAnnexureOld_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitSub
    End Sub
    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub
    ''' <summary>
    ''' Builds the portal login data from the challan grid, with "SalCorp" passed as its last
    ''' argument. It then calls loginITD with "24QChallan", using the TAN and password from the
    ''' assessee index form. There is no error handler here.
    ''' </summary>
    Private Sub mnuDownloadChallanFilefromDIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDownloadChallanFilefromDIT.Click
        Dim strLoginCredential As String()
        Dim objITD As New clsITD
        strLoginCredential = objITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "SalCorp")
        objITD.loginITD("24QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, strLoginCredential)
    End Sub
    ''' <summary>
    ''' Packs the active challan row into an eight-element array for the "280" login. Element 0 is
    ''' the encoded nature of payment from column 3, or "" when that cell is blank. Elements 1 to 7
    ''' are the numeric values of columns 4 to 10.
    ''' </summary>
    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNatureOfPayment_Renamed As String
        strNatureOfPayment_Renamed = ""
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            strNatureOfPayment_Renamed = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If
        Dim drBSRCode(7) As String
        drBSRCode(0) = strNatureOfPayment_Renamed
        ' Val turns a blank or non-numeric cell into 0, which is stored as the string "0".
        drBSRCode(1) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value)
        drBSRCode(2) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value)
        drBSRCode(3) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value)
        drBSRCode(4) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value)
        drBSRCode(5) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value)
        drBSRCode(6) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value)
        drBSRCode(7) = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)

        Dim objITD As New clsITD
        ' The year argument is the assessment year in the form GetAYIndex reads: lblFY
        ' "2025-2026" gives "2026-2027".
        objITD.loginITD("280", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), drBSRCode)
    End Sub


    ''' <summary>
    ''' Builds the 27A PDF name from the TAN, the quarter and a six-digit year. For lblFY
    ''' "2023-2024" and Q2, the name ends "_24Q_Q2_202324.pdf". If the PDF exists, the method
    ''' reports no errors and stops. Otherwise it needs a non-empty str27APath and the HTML error
    ''' file before it opens the panel.
    ''' </summary>
    Private Sub picFVUError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFVUError.Click
        On Error GoTo ErrHandler
        Dim str24QTANYear As String = "27A_" + frmAssesseeIndex.txtTAN.Text + "_24Q_" + cboQuarter.Text + "_" + Strings.Left(lblFY.Text, 4) + Strings.Right(lblFY.Text, 2) + ".pdf"
        ' Dir returns "" when nothing matches. With the Directory attribute it matches plain files
        ' as well, so the PDF itself is found.
        If Dir(str27APath + str24QTANYear, FileAttribute.Directory) <> "" Then
            MsgBox("No Error as Form 27A File is presents at " + str27APath)
            Exit Sub
        End If
        If str27APath <> "" Then
            If Dir(str27APath & strErrorHTMLFileName) <> "" Then
                pnlFVUError.Visible = True
                pnlFVUError.BringToFront()
                ' Uses a fixed position and size; the error grid is kept 30 pixels narrower than
                ' the panel.
                pnlFVUError.Location = New Point(100, 38)
                pnlFVUError.Size = New Point(1400, 782)
                sprErrorFile.Width = pnlFVUError.Width - 30
                LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
            Else
                MsgBox("Error File Not found at " + str27APath)
                Exit Sub
            End If
        Else
            MsgBox("First Generate the e-TDS File then click this button")
            Exit Sub
        End If
ExitSub:
        Exit Sub
ErrHandler:
        MsgBox("frmNonSalaryTDS - picFVUError_Click :" & vbCrLf & Err.Description)
        Resume ExitSub
    End Sub
    ''' <summary>
    ''' Silent version of the error check. If the 27A PDF exists, the error grid is reset and any
    ''' stale HTML error file is deleted, so a later picFVUError_Click reports that the file is not
    ''' found. Otherwise an existing HTML file is loaded and its errors are applied to the grids. An
    ''' empty str27APath does nothing.
    ''' </summary>
    Private Sub FVUErrorValidation()
        On Error GoTo ErrHandler
        Dim str24QTANYear As String = "27A_" + frmAssesseeIndex.txtTAN.Text + "_24Q_" + cboQuarter.Text + "_" + Strings.Left(lblFY.Text, 4) + Strings.Right(lblFY.Text, 2) + ".pdf"

        If str27APath <> "" Then
            If Dir(str27APath & str24QTANYear, FileAttribute.Directory) <> "" Then
                ' Setting RowCount to 0 and then 10 discards the old rows and leaves ten blank
                ' ones.
                sprErrorFile_Sheet1.RowCount = 0
                sprErrorFile_Sheet1.RowCount = 10
                If System.IO.File.Exists(str27APath & strErrorHTMLFileName) = True Then
                    System.IO.File.Delete(str27APath & strErrorHTMLFileName)
                End If
            Else
                If Dir(str27APath & strErrorHTMLFileName) <> "" Then
                    LoadErrorFromHtml(str27APath & strErrorHTMLFileName)
                    checkFVUError()
                End If
                Exit Sub
            End If
        End If
ExitSub:
        Exit Sub
ErrHandler:
        MsgBox("frmSalaryTDSComputation - FVUErrorValidation() :" & vbCrLf & Err.Description)
        Resume ExitSub
    End Sub

    ''' <summary>
    ''' Reads the first table in the HTML file. The cell texts of the first row become the column
    ''' names, and each later row that has td cells becomes a data row. All texts are trimmed, and
    ''' the resulting DataTable is bound to the error grid.
    ''' </summary>
    Public Sub LoadErrorFromHtml(ByVal filePath As String)
        sprErrorFile_Sheet1.RowCount = 0
        sprErrorFile_Sheet1.RowCount = 10
        Dim htmlDoc As New HtmlAgilityPack.HtmlDocument()
        ' Load the HTML file
        htmlDoc.Load(filePath)
        ' Find the table
        Dim table = htmlDoc.DocumentNode.SelectSingleNode("//table")
        ' Create a DataTable to store the data

        Dim dt As New DataTable()

        ' Extract headers from the first row
        Dim headers = table.SelectNodes(".//tr[1]/td")
        For Each header In headers
            dt.Columns.Add(header.InnerText.Trim())
        Next

        ' Extract rows
        Dim rows = table.SelectNodes(".//tr[position() > 1]")
        For Each row In rows
            Dim cells = row.SelectNodes(".//td")
            ' Rows without td cells, such as header-only rows, are skipped rather than added as
            ' empty rows.
            If cells IsNot Nothing Then
                Dim dr = dt.NewRow()
                For i = 0 To cells.Count - 1
                    dr(i) = cells(i).InnerText.Trim()
                Next
                dt.Rows.Add(dr)
            End If
        Next

        ' Bind DataTable to the spreadsheet
        sprErrorFile_Sheet1.RowCount = dt.Rows.Count
        sprErrorFile_Sheet1.DataSource = dt

        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For i1 As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                ' Makes each filled row 50 pixels tall so long error texts fit.
                sprErrorFile_Sheet1.Rows(i1).Height = 50
            Next i1
        End If
    End Sub
#Region "Error File"
    ''' <summary>
    ''' Reads the text report line by line and splits each non-empty line on "^". Field 0 is matched
    ''' against column 0 of the error grid, and field 1 names the record type. BH marks btnF1, CD
    ''' colours a challan row, DD colours matching transaction rows, and SD colours matching rows on
    ''' the FY1819New annual salary form.
    ''' </summary>
    Private Sub checkFVUError()
        Dim strFile As String, fileReader As StreamReader, strline As String
        ' The text report sits beside the output file with the same name; only the extension is
        ' changed.
        strFile = Path.ChangeExtension(strOutFilePath, "txt")
        ' The report is opened only when a file name exists and the error grid has at least one
        ' filled row.
        If strFile <> "" And sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            fileReader = System.IO.File.OpenText(strFile)
            Try
            Dim strTemp(100) As String
            Do While Not fileReader.EndOfStream
                ' Lets the form handle pending events between lines while a long report is read.
                Application.DoEvents()
                strline = fileReader.ReadLine
                If strline <> "" Then
                    strTemp = Split(strline, "^")
                    Select Case Trim(strTemp(1))
                        Case "BH"
                            For RowNo As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                ' A batch header error has no grid row; it only turns the btnF1
                                ' button pink.
                                If strTemp(0) = sprErrorFile_Sheet1.Cells(RowNo, 0).Value Then btnF1.BackColor = Color.LightPink
                            Next RowNo
                        Case "CD" ''CD Error in Challan
                            For RowNo As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strTemp(0) = sprErrorFile_Sheet1.Cells(RowNo, 0).Value Then
                                    ' Column 4 of the error grid holds a 1-based challan number. A
                                    ' value of 3 colours challan row 2, and a blank value gives
                                    ' -1, which colours no row.
                                    Dim Rowno1 As Int16 = Val(sprErrorFile_Sheet1.Cells(RowNo, 4).Text) - 1
                                    If Rowno1 >= 0 Then
                                        sprChallan_Sheet1.Rows(Rowno1).BackColor = Color.LightPink
                                    End If
                                End If
                            Next RowNo
                        Case "DD" 'DD - Error in transaction details
                            For RowNo As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strTemp(0) = sprErrorFile_Sheet1.Cells(RowNo, 0).Value Then
                                    For RowNosprTransDetails As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        Dim strDoNDt As String = ""
                                        Dim strChequeDt As String = ""
                                        If IsDate(sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 6).Text) Then
                                            ' Slashes are stripped so the cell text can equal the
                                            ' report field; "01/04/2023" becomes "01042023". A
                                            ' cell that is not a date compares as "".
                                            strDoNDt = sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 6).Text.Replace("/", "")
                                        End If
                                        If IsDate(sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 7).Text) Then
                                            strChequeDt = sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 7).Text.Replace("/", "")
                                        End If
                                        ' A transaction row matches when report field 9 equals
                                        ' column 4, field 23 equals the column 6 date and field 22
                                        ' equals the column 7 date. Every matching row is
                                        ' coloured, not just the first.
                                        If strTemp(9) = sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 4).Text And strTemp(23) = strDoNDt And strTemp(22) = strChequeDt Then
                                            sprTransDetails_Sheet1.Rows(RowNosprTransDetails).BackColor = Color.LightPink
                                            ' The "Y" in column 32 marks the row as in error;
                                            ' btnValidate_Click clears these marks before running
                                            ' the check again.
                                            sprTransDetails_Sheet1.Cells(RowNosprTransDetails, 32).Text = "Y"
                                        End If
                                    Next RowNosprTransDetails
                                End If
                            Next RowNo
                        Case "SD" 'SD - Error in Summary Details
                            For RowNo As Int16 = 0 To sprErrorFile_Sheet1.NonEmptyRowCount - 1
                                If strTemp(0) = sprErrorFile_Sheet1.Cells(RowNo, 0).Value Then
                                    ' SD errors are applied to the annual salary form's grid,
                                    ' matching report field 6 against its column 4 and setting
                                    ' column 73 to "Y".
                                    For IntRowNo As Int16 = 0 To frmAnnualSalaryComputationFY1819New.sprTransDetails_Sheet1.NonEmptyRowCount - 1
                                        If strTemp(6) = frmAnnualSalaryComputationFY1819New.sprTransDetails_Sheet1.Cells(IntRowNo, 4).Text Then
                                            frmAnnualSalaryComputationFY1819New.sprTransDetails_Sheet1.Rows(IntRowNo).BackColor = Color.LightPink
                                            frmAnnualSalaryComputationFY1819New.sprTransDetails_Sheet1.Cells(IntRowNo, 73).Text = "Y"
                                        End If
                                    Next IntRowNo
                                End If
                            Next RowNo
                    End Select
                End If
            Loop
            Finally
            ' The Finally block closes the reader even when a line raises an error partway through
            ' the file.
            fileReader.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears every "Y" mark in column 32 of the transaction grid, then reapplies the errors still
    ''' listed in the error grid. Only the marks are cleared; back colours set earlier are left as
    ''' they are. With an empty error grid it just shows a message.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        If sprErrorFile_Sheet1.NonEmptyRowCount > 0 Then
            For RowNo As Int16 = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If sprTransDetails_Sheet1.Cells(RowNo, 32).Text = "Y" Then
                    sprTransDetails_Sheet1.Cells(RowNo, 32).Text = ""
                End If
            Next RowNo
            checkFVUError()
        Else
            ShowMessage("Error not found.")
        End If
    End Sub

    ''' <summary>
    ''' Hides the panel but keeps the loaded error rows, so a later validation still uses them.
    ''' </summary>
    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        pnlFVUError.Visible = False
    End Sub
#End Region

    ''' <summary>
    ''' Removes the active error row, so that error is no longer matched the next time
    ''' btnValidate_Click runs the check.
    ''' </summary>
    Private Sub Deleterow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Deleterow.Click
        sprErrorFile_Sheet1.RemoveRows(sprErrorFile_Sheet1.ActiveRowIndex, 1)
    End Sub

End Class
