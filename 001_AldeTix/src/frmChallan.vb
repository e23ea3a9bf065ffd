''' <summary>
''' Shows tax challan records joined to their assessee details in a spreadsheet grid and lets the
''' user edit the payment and bank fields and save them back. The grid can be filtered by assessee
''' group, printed, exported to Excel or narrowed with a text search. On load the group list is
''' filled first, because LoadChallan builds its query from the current group text, which LoadGroup
''' leaves on "All". Grid column positions follow the SELECT column order in LoadChallan: 0
''' ChallanID, 3 to 6 name, file number, PAN and TAN, 10 and 11 the major and minor heads, and 16 to
''' 19 the payment and bank fields. SaveChallan and the search handler read cells by these fixed
''' indices, so reordering the query columns breaks both. Saving writes the edited rows through a
''' fresh copy of TDS_Challan and then reloads the grid.
''' </summary>
Public Class frmChallan

    Private Sub frmChallan_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failure below shows the error text in a message box and leaves through L0, so the
        ' form may open partly styled or with an empty grid.
        On Error GoTo L1


        ' Theming is borrowed from the index form's button image, so that form must already exist
        ' when this one loads.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewOrPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' LoadGroup must run before LoadChallan, because LoadChallan branches on cboGroup.Text,
        ' and LoadGroup sets that text to "All".
        LoadGroup()
        LoadChallan()
        ' The assessee name from the shared strAssesseeName is appended to whatever caption the
        ' designer set.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmChallan : frmChallan_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Call SaveChallan()
    End Sub

    ''' <summary>
    ''' Fills the group dropdown with two fixed entries followed by every distinct Assessee_Group
    ''' value. The fixed entries are index 0 "All" and index 1 "(Selected Assessee)". The reader
    ''' type depends on blnIsMySql, but both branches run the same query and add the same items.
    ''' </summary>
    Private Sub LoadGroup()
        On Error GoTo L1
        cboGroup.Items.Clear()
        cboGroup.Items.Add("All")
        cboGroup.Items.Add("(Selected Assessee)")
        Dim str As String
        str = "Select Distinct Assessee_Group From TDS_AssesseeInfo"

        If blnIsMySql = False Then
            Dim MyReader As SqlClient.SqlDataReader
            MyReader = GetReader(str)
            While MyReader.Read
                ' A NULL group is added as an empty-text entry rather than skipped.
                cboGroup.Items.Add(IIf(IsDBNull(MyReader("Assessee_Group")) = True, "", MyReader("Assessee_Group")))
            End While
            MyReader.Close()
        Else
            Dim MyReader As MySql.Data.MySqlClient.MySqlDataReader
            MyReader = GetReaderMysql(str)
            While MyReader.Read
                cboGroup.Items.Add(IIf(IsDBNull(MyReader("Assessee_Group")) = True, "", MyReader("Assessee_Group")))
            End While
            MyReader.Close()
        End If
        ' Selecting index 0 picks "All", so the first LoadChallan lists every challan.
        cboGroup.SelectedIndex = 0
L0:
        Exit Sub
L1:
        ' Errors are logged and reported through ClsError; the dropdown keeps whatever items were
        ' added before the failure.
        Call ClsError.LogError("Error at frmChallan : LoadGroup ")
        Call ClsError.ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Copies edited grid values back into TDS_Challan by ChallanID and saves them. The whole table
    ''' is read first, and only columns 3 to 6 and 16 to 19 are written. Columns 10 and 11, which
    ''' LoadChallan overwrites with text labels, are never written back.
    ''' </summary>
    Private Sub SaveChallan()
        On Error GoTo L1
        Dim i As Integer
        Dim strChallan As String
        Dim rowChallanDetails As DataRow
        Dim lngChallanID As Long
        strChallan = "Select * From TDS_Challan "
        Dim tblChallanDetails As DataTable = GetTable(strChallan)

        For i = 0 To sprChallanDetails1_Sheet1.NonEmptyRowCount - 1
            ' Val turns blank or non-numeric text into 0. Blank padding rows and empty cells are
            ' therefore skipped by the test below, while "12" gives 12 and is processed.
            lngChallanID = Val(sprChallanDetails1_Sheet1.Cells(i, 0).Value)
            If lngChallanID > 0 Then
                ' Select returns an array of matches and (0) takes the first one. If the ID is
                ' absent, indexing the empty array raises an error, which jumps to L1 before
                ' UpdateDataSet, so no row is saved.
                rowChallanDetails = tblChallanDetails.Select("ChallanID=" & lngChallanID.ToString)(0)
                ' The name, file number, PAN and TAN shown in the grid came from TDS_AssesseeInfo,
                ' but here they are written into the challan row's own columns.
                rowChallanDetails("Assessee_Name") = sprChallanDetails1_Sheet1.Cells(i, 3).Text
                rowChallanDetails("File_No") = sprChallanDetails1_Sheet1.Cells(i, 4).Text
                rowChallanDetails("PAN") = sprChallanDetails1_Sheet1.Cells(i, 5).Text
                rowChallanDetails("TAN") = sprChallanDetails1_Sheet1.Cells(i, 6).Text
                ' The payment date is written only when the cell parses as a date. Otherwise the
                ' stored value is left unchanged, and it is stored as text in
                ' day/month/four-digit-year form.
                If IsDate(sprChallanDetails1_Sheet1.Cells(i, 16).Text) Then
                    rowChallanDetails("DateOfPayment") = CDate(sprChallanDetails1_Sheet1.Cells(i, 16).Text).ToString("dd/MM/yyyy")
                End If
                rowChallanDetails("BankBranchName") = sprChallanDetails1_Sheet1.Cells(i, 17).Text
                rowChallanDetails("BSRCode") = sprChallanDetails1_Sheet1.Cells(i, 18).Text
                rowChallanDetails("ChallanSrNo") = sprChallanDetails1_Sheet1.Cells(i, 19).Text

            End If

        Next
        ' The same query text is passed with the edited table, and the success message appears
        ' only if this call does not raise.
        Call UpdateDataSet(strChallan, tblChallanDetails)
        MsgBox("Data Saved Successfully")
        ' Reloading re-reads the saved data and re-applies the code-to-label translation and
        ' column widths.
        Call LoadChallan()
L0:
        Exit Sub
L1:
        Call ClsError.LogError("Error at frmChallan : SaveChallan ")
        Call ClsError.ReportErrors()
        Resume L0
    End Sub


    ''' <summary>
    ''' Rebuilds the grid for the current group selection. It picks one of three queries, binds the
    ''' result to the sheet, and replaces major and minor head codes with readable labels. It then
    ''' sizes each column to its content.
    ''' </summary>
    Private Sub LoadChallan()
        On Error GoTo L40
        CheckDatabaseConnection()
        Dim str As String
        ' "(Selected Assessee)" limits rows to the AssesseeNo held in lblAssesseeNo, inserted
        ' unquoted, so the label must hold a number. Rows are sorted by ascending ChallanID.
        If cboGroup.Text = "(Selected Assessee)" Then
            str = "SELECT TDS_Challan.ChallanID,TDS_Challan.ChallanNo,TDS_Challan.AY,TDS_AssesseeInfo.Assessee_Name,TDS_AssesseeInfo.File_No,TDS_AssesseeInfo.PAN,TDS_AssesseeInfo.TAN,TDS_Challan.Quarter,TDS_Challan.ChallanDate,TDS_Challan.InstallmentNo,TDS_Challan.MajorHead,TDS_Challan.MinorHead,TDS_Challan.natureOfPayment,TDS_Challan.Total,TDS_Challan.ChqDate,TDS_Challan.DrawnOnBank,TDS_Challan.DateOfPayment,TDS_Challan.BankBranchName,TDS_Challan.BSRCode,TDS_Challan.ChallanSrNo
            FROM TDS_AssesseeInfo JOIN  TDS_Challan ON TDS_AssesseeInfo.AssesseeNo = TDS_Challan.AssesseeNo 
            WHERE TDS_AssesseeInfo.AssesseeNo = " & lblAssesseeNo.Text & " ORDER BY TDS_Challan.ChallanID"
        ElseIf cboGroup.Text = "All" Then
            ' "All" lists every challan, newest ChallanID first. The other two branches sort
            ' ascending.
            str = "SELECT TDS_Challan.ChallanID,TDS_Challan.ChallanNo,TDS_Challan.AY,TDS_AssesseeInfo.Assessee_Name,TDS_AssesseeInfo.File_No,TDS_AssesseeInfo.PAN,TDS_AssesseeInfo.TAN,TDS_Challan.Quarter,TDS_Challan.ChallanDate,TDS_Challan.InstallmentNo,TDS_Challan.MajorHead,TDS_Challan.MinorHead,TDS_Challan.natureOfPayment,TDS_Challan.Total,TDS_Challan.ChqDate,TDS_Challan.DrawnOnBank,TDS_Challan.DateOfPayment,TDS_Challan.BankBranchName,TDS_Challan.BSRCode,TDS_Challan.ChallanSrNo
            FROM TDS_AssesseeInfo JOIN TDS_Challan ON TDS_AssesseeInfo.AssesseeNo = TDS_Challan.AssesseeNo 
            ORDER BY TDS_Challan.ChallanID DESC"
        Else
            ' Any other entry is treated as a group name. Single quotes are doubled so the text
            ' stays one SQL literal, for example A'B becomes A''B.
            str = "SELECT TDS_Challan.ChallanID,TDS_Challan.ChallanNo,TDS_Challan.AY,TDS_AssesseeInfo.Assessee_Name,TDS_AssesseeInfo.File_No,TDS_AssesseeInfo.PAN,TDS_AssesseeInfo.TAN,TDS_Challan.Quarter,TDS_Challan.ChallanDate,TDS_Challan.InstallmentNo,TDS_Challan.MajorHead,TDS_Challan.MinorHead,TDS_Challan.natureOfPayment,TDS_Challan.Total,TDS_Challan.ChqDate,TDS_Challan.DrawnOnBank,TDS_Challan.DateOfPayment,TDS_Challan.BankBranchName,TDS_Challan.BSRCode,TDS_Challan.ChallanSrNo
            From TDS_AssesseeInfo Join TDS_Challan On TDS_AssesseeInfo.AssesseeNo = TDS_Challan.AssesseeNo 
            Where TDS_AssesseeInfo.Assessee_Group = '" & Replace(cboGroup.Text, "'", "''") & "' ORDER BY TDS_Challan.ChallanID"
        End If

        Dim tblChallanDetails As DataTable = GetTable(str)
        Dim i As Integer
        ' The rows are cleared before rebinding so that nothing from the previous selection is
        ' left behind.
        sprChallanDetails1_Sheet1.RowCount = 0
        sprChallanDetails1_Sheet1.DataSource = tblChallanDetails

        ' With fewer than 5 results the row count is raised to 10. For example, 3 challans give a
        ' 10-row sheet, and the loops below stop at NonEmptyRowCount.
        If tblChallanDetails.Rows.Count < 5 Then
            sprChallanDetails1_Sheet1.RowCount = 10
        End If

        ' Column 1 (ChallanNo) holds the challan type code, which decides how columns 10
        ' (MajorHead) and 11 (MinorHead) are labelled. Codes without a case keep their raw text.
        For i = 0 To sprChallanDetails1_Sheet1.NonEmptyRowCount - 1
            Select Case sprChallanDetails1_Sheet1.Cells(i, 1).Text

                ' Example: a row with type "280", major head "0021" and minor head "300" shows
                ' "INCOME TAX (OTHER THAN COMPANIES)" and "Self Assessment Tax".
                Case "280"
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text
                        Case "0020"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "INCOME TAX ON COMPANIES"
                        Case "0021"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "INCOME TAX (OTHER THAN COMPANIES)"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "100"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Advance Tax"
                        Case "300"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Self Assessment Tax"
                        Case "400"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Tax on Regular Assessment"
                        Case "102"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Surtax"
                        Case "106"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Tax on Distributed Profits of Domestic companies"
                        Case "107"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Tax on Distributed Income to Unit Holders"

                    End Select
                Case "281"
                    ' For type 281, a row stays visible only when natureOfPayment (column 12)
                    ' starts with "10". "104" shows and "194C" is hidden. Typing in or clearing
                    ' the search box later resets this visibility.
                    If sprChallanDetails1_Sheet1.Cells(i, 12).Text.StartsWith("10") Then
                        sprChallanDetails1_Sheet1.Rows(i).Visible = True
                    Else
                        sprChallanDetails1_Sheet1.Rows(i).Visible = False
                    End If
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text
                        Case "0020"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "COMPANY DEDUCTEES"
                        Case "0021"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "NON COMPANY DEDUCTEES"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "200"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "TDS/TCS Payable by Taxpayer"

                        Case "400"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "TDS/TCS Regular Assessment (Raised by I.T. Deptt.) "

                    End Select
                ' Type 282 uses its own set of major head codes. Its minor heads share the
                ' advance, self-assessment and regular-assessment labels with type 280.
                Case "282"
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text

                        Case "0023"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "HOTEL RECEIPTS TAX"
                        Case "0024"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "INTEREST TAX"
                        Case "0028"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "EXPENDITURE/OTHER TAX"
                        Case "0034"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "SECURITIES TRANSACTION TAX"
                        Case "0031"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "ESTATE DUTY"
                        Case "0032"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "WEALTH TAX"
                        Case "0033"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "GIFT TAX"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "100"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Advance Tax"
                        Case "300"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Self Assessment Tax"
                        Case "400"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Tax on Regular Assessment"
                    End Select
                ' Type 284 reuses the company and non-company major head labels of type 280, with
                ' its own minor head codes 108 and 109.
                Case "284"
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text
                        Case "0020"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "INCOME TAX ON COMPANIES"
                        Case "0021"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "INCOME TAX (OTHER THAN COMPANIES)"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "109"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "For Companies"
                        Case "108"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "For Other than Companies"
                    End Select
                Case "285"
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text
                        Case "0045"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "OTHER TAXES AND DUTIES ON COMMODITIES AND SERVICES"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "119"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Equalization levy"
                    End Select
                ' Type 286 minor heads are compound strings such as "111-Company", compared as
                ' whole text.
                Case "286"
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 10).Text
                        Case "0028"
                            sprChallanDetails1_Sheet1.Cells(i, 10).Text = "IDS - OTHER TAXES ON INCOME AND EXPENDITURE"
                    End Select
                    Select Case sprChallanDetails1_Sheet1.Cells(i, 11).Text
                        Case "111-Company"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Payment made by Company"
                        Case "111-Other"
                            sprChallanDetails1_Sheet1.Cells(i, 11).Text = "Payment made by person other than Company"
                    End Select
            End Select
        Next
        ' Widths are measured after the labels replace the codes, so the longer label text fits.
        ' Running this before the loop would size columns to the short codes.
        For i = 0 To sprChallanDetails1_Sheet1.ColumnCount - 1
            sprChallanDetails1_Sheet1.Columns(i).Width = sprChallanDetails1_Sheet1.Columns(i).GetPreferredWidth
        Next
L39:
        Exit Sub
L40:
        ' On error the message is shown and the grid keeps whatever was bound or translated so
        ' far.
        MsgBox("Error at frmChallan: LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L39

    End Sub

    Private Sub btnPreviewOrPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewOrPrint.Click

        ' Prints or previews the grid as it currently appears, under the two fixed title strings.
        PrintSpreadSheet(sprChallanDetails1, "Challan Details", "TaxPro e-TDS")

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExportToExcel_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToExcel.Click
        ' Exports the grid control as it currently stands.
        ExportSpreadsheetToExcel(sprChallanDetails1)
    End Sub

    ''' <summary>
    ''' Each button shows the index form's Image while hovered, and its MouseLeave handler restores
    ''' the BackgroundImage set at load.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportToExcel_MouseHover(sender As Object, e As System.EventArgs) Handles btnExportToExcel.MouseHover
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportToExcel_MouseLeave(sender As Object, e As System.EventArgs) Handles btnExportToExcel.MouseLeave
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewOrPrint_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreviewOrPrint.MouseHover
        btnPreviewOrPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewOrPrint_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreviewOrPrint.MouseLeave
        btnPreviewOrPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    ''' <summary>
    ''' Filters the visible rows on every keystroke without comparing letter case. The assessee name
    ''' (column 3) must equal the whole search text. PAN (column 5) and TAN (column 6) match on any
    ''' substring, so typing "abc" keeps rows whose PAN or TAN contains "ABC".
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        On Error GoTo L1
        ' The index is a Short, so a sheet beyond 32,767 non-empty rows overflows and lands in the
        ' error handler.
        Dim i As Short
        If txtSearch.Text <> "" Then
            For i = 0 To sprChallanDetails1_Sheet1.NonEmptyRowCount - 1
                If UCase(sprChallanDetails1_Sheet1.Cells(i, 3).Text) = UCase(txtSearch.Text) Or UCase(sprChallanDetails1_Sheet1.Cells(i, 5).Text).Contains(UCase(txtSearch.Text)) Or UCase(sprChallanDetails1_Sheet1.Cells(i, 6).Text).Contains(UCase(txtSearch.Text)) Then
                    sprChallanDetails1_Sheet1.Rows(i).Visible = True
                Else
                    sprChallanDetails1_Sheet1.Rows(i).Visible = False
                End If
            Next

        Else
            ' An empty search box shows every non-empty row again, including type 281 rows that
            ' LoadChallan had hidden.
            For i = 0 To sprChallanDetails1_Sheet1.NonEmptyRowCount - 1
                sprChallanDetails1_Sheet1.Rows(i).Visible = True
            Next
        End If
L0:
        Exit Sub

L1:
        ' Errors are logged and reported, and the remaining rows keep whatever visibility they had
        ' when the error occurred.
        Call ClsError.LogError("frmChallan - txtSearch_TextChanged")
        Call ClsError.ReportErrors()
        Resume L0
    End Sub

End Class
