' Imports Form 16 certificates from a caret-separated text file, or a zip that is first expanded
' to one, into the assessee's database tables, and loads the saved certificates into the picker
' combo. The form's Load event makes sure the tables exist, styles the controls, and derives the
' assessment year before it first fills the list. The import reads the file line by line. FH lines
' go to ReadFileHeader, which sets the form-level strCertificateAY. FT lines go to ReadFileTraler,
' after which the certificate tables for that year are cleared. SP lines go to
' ReadCertificateDetails.
Imports System.IO
Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal. Single quotes are always
    ''' doubled. On MySQL, backslashes are doubled first, because MySQL treats a backslash as an
    ''' escape inside string literals. For example, O'Neil\A becomes O''Neil\\A on MySQL and
    ''' O''Neil\A otherwise.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If blnIsMySql Then strValue = Replace(strValue, "\", "\\")
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Rebinds cboCertificateList to the Form 16 certificates saved for this assessee and for the
    ''' year at the start of txtAY. blnLoadList is True while this runs and is cleared at PROC_EXIT
    ''' on both the normal and the error path.
    ''' </summary>
    Private Sub LoadSavedList()
        On Error GoTo PROC_ERR
        blnLoadList = True
        Dim strSqlString As String
        Dim rsList As New DataTable

        ' The combo is unbound first, so a query with no rows leaves it empty rather than still
        ' showing the previous list.
        cboCertificateList.DataSource = Nothing
        Call CheckDatabaseConnection()
        If blnIsMySql = False Then
            ' SQL Server joins strings with +, while MySQL needs concat(). Both queries show "Name
            ' - PAN" as the display text. Only the first four characters of txtAY are matched, so
            ' "2024-2025" filters on AY = '2024'.
            strSqlString = "Select CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name " & _
            " From TDS_TRACES_Certificate_Info_16" & _
                           " Where AssesseeNo =" & lblAssesseeNo.Text & _
                           "  And FormType='16' And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "'  " & _
                           " Order by DeducteeName"
        Else
            strSqlString = "Select CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name " & _
           " From TDS_TRACES_Certificate_Info_16" & _
                          " Where AssesseeNo =" & lblAssesseeNo.Text & _
                          "  And FormType='16' And AY ='" & SqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4)) & "'  " & _
                          " Order by DeducteeName"
        End If
        rsList = GetTable(strSqlString)
        If rsList.Rows.Count > 0 Then
            cboCertificateList.DisplayMember = rsList.Columns("Name").ColumnName
            cboCertificateList.ValueMember = rsList.Columns("CertificateNo").ColumnName
            cboCertificateList.DataSource = rsList
            ' Nothing is preselected after binding, so the user has to pick a certificate
            ' explicitly.
            cboCertificateList.SelectedIndex = -1

        End If
PROC_EXIT:
        blnLoadList = False
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm16Traces  : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Ensures every TRACES Form 16 table exists before LoadSavedList queries them. It then applies
    ''' the shared look, derives the assessment year and the margins, and sets the cess label for
    ''' the chosen financial year.
    ''' </summary>
    Private Sub frmForm16TRACES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR
        Dim irow As Int16
        Dim imcol As Int16
        CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        CheckTableTDS_TRACES_Certificate_File_Traler_16()
        CheckTableTDS_TRACES_Certificate_FileHeader_16()
        CheckTableTDS_TRACES_Certificate_Info_16()
        CheckTableTDS_TRACES_Form_16_PartB()
        CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        CheckTableTDS_TRACES_Form16_Deduction10_Details()
        CheckTableTDS_TRACES_Form16_Investment_Details()
        CheckTableTDS_TRACES_Form16_Other_Income_Details()
        CheckTableTDS_TRACES_Form16_Payment_Summary()
        blnMarginChange = False

        Dim im As New FarPoint.Win.Spread.InputMap
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' On each of the six spreads, F2 is mapped to start editing the focused cell.
        im = sprDeduction.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        im = sprAnnexureI.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        im = sprAnnexureII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        im = sprInvestment.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        im = sprOtherIncome.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        im = sprSection10.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        tab16.Width = MDIParent1.Width - 30
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        frBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        frBulkExport.BackgroundImageLayout = ImageLayout.Stretch
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillPartBAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillPartBSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdMergeUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab16.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab16.BackgroundImageLayout = ImageLayout.Stretch


        ' Assessment year is the last year of the financial year plus the next one. Because +
        ' binds tighter than &, Val(...) + 1 is computed before joining, so "2023-2024" gives
        ' "2024" & "-" & 2025, which is "2024-2025".
        txtAY.Text = Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Microsoft.VisualBasic.Val(Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1

        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        LoadSavedList()
        ' The values left in irow and imcol after GetMargin fill the left and top margin boxes.
        Call GetMargin("TRACES16", irow, imcol)
        txtLeft.Text = irow
        txtTop.Text = imcol
        If blnETDSCorporate = True Then
            chkFillFromComputation.Visible = True
        Else
            chkFillFromComputation.Visible = False
        End If

        ' This is a text comparison, which orders correctly only because financial years share the
        ' fixed "yyyy-yyyy" form. For example, "2017-2018" sorts below "2018-2019" and gets the 3%
        ' label.
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then
            ' The doubled && displays as a single & because a WinForms label treats a lone & as a
            ' mnemonic prefix.
            lblCess.Text = "16.         Health && Education cess @ 4% (on tax computed at S. No. 14 + 15)"
        Else
            lblCess.Text = "16.         Education cess @ 3% (on tax computed at S. No. 14 + 15)"

        End If
        Me.Text = Me.Text & "- " & strAssesseeName
PROC_EXIT:
        ' The flag is cleared again at exit, so setting the margin boxes during load leaves it
        ' False.
        blnMarginChange = False
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm16Traces  : frmForm16Traces_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub


    ''' <summary>
    ''' Lets the user pick a TRACES text or zip file, replaces this assessee's imported Form 16 data
    ''' for the file's year, and then refreshes the certificate list. Errors raised inside the Read*
    ''' helpers are handled there, so the loop goes on with the next line.
    ''' </summary>
    Private Sub btnImportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFile.Click
        On Error GoTo PROC_ERR
        Dim strFileName As String
        Dim fs16 As OpenFileDialog = New OpenFileDialog()
        Dim strTextFileName As String
        blnAutoFillPartB = False
        fs16.Filter = "TRACES Form 16 Text File (*.txt)| *.txt|TRACES Form 16 Zip File (*.zip)| *.zip"
        fs16.FilterIndex = 1


        ' Cancelling the dialog ends the import without touching the database.
        If fs16.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            strFileName = fs16.FileName
            If UCase(Microsoft.VisualBasic.Right(strFileName, 4)) = ".ZIP" Then
                strTextFileName = strFileName
                ' Quotes are removed from the TAN so it cannot break the quoted command-line
                ' arguments. Shell waits for the program, which extracts the .txt and deletes the zip.
                Shell(Application.StartupPath & "\UNZipApp.exe """ & Replace(txtTAN.Text, """", "") & """ """ & strTextFileName & """", AppWinStyle.Hide, True)
                ' The confirmation is asked only for zip files and only after extraction has
                ' already run. Answering No stops before any line is read.
                If MsgBox("This will delete all the certificate for the AY in File and regenerate the certificate" & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    ' Once the extractor has removed the zip, the path is switched to the .txt of
                    ' the same name, matched case-insensitively.
                    If Not File.Exists(strTextFileName) Then
                        strFileName = Replace(strFileName, ".zip", ".txt", 1, -1, CompareMethod.Text)
                    End If
                End If
            End If
        End If

        Dim aFile As StreamReader = File.OpenText(strFileName)
        Dim lnCount As Long = 1
        ' Split replaces this array on every line, so its length follows the number of ^ fields in
        ' that line, not 101.
        Dim FVUFields(100) As String
        ' Cleared at the start of each import so that no value from an earlier file carries into
        ' this one.
        strPrevCertNo = ""
        Do While Not aFile.EndOfStream
            Dim strline As String
            strline = aFile.ReadLine
            ' Blank lines are skipped. Any record type other than FH, FT or SP is ignored.
            If strline <> "" Then
                FVUFields = Split(strline, "^")
                Select Case FVUFields(0)
                    Case "FH"
                        ReadFileHeader(FVUFields)
                    Case "FT"
                        ReadFileTraler(FVUFields)
                        Dim strSQLString4 As String
                        strSQLString4 = "Delete From TDS_TRACES_Form16_Payment_Summary " & _
                        " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
                        Call CheckDatabaseConnection()
                        Call RunSql(strSQLString4)

                        strSQLString4 = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16" & _
                        " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
                        Call CheckDatabaseConnection()
                        Call RunSql(strSQLString4)

                        strSQLString4 = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 " & _
                        " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
                        Call CheckDatabaseConnection()
                        Call RunSql(strSQLString4)

                        strSQLString4 = "Delete From TDS_TRACES_Certificate_Info_16 " & _
                       " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
                        Call CheckDatabaseConnection()
                        Call RunSql(strSQLString4)

                    Case "SP"
                        ReadCertificateDetails(FVUFields)
                End Select
            End If
            lnCount = lnCount + 1
        Loop
        MsgBox("Certificated Imported Successfully from the file", MsgBoxStyle.Information)

        ' The list is rebuilt after import. ReadFileHeader has already set txtAY to the file's
        ' year, so the combo shows the certificates just imported.
        LoadSavedList()

PROC_EXIT:

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm16Traces : btnImportFile_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Replaces the stored file header for the year in field 15 and records that year in
    ''' strCertificateAY for the trailer and the deletes. The delete-then-select pattern yields an
    ''' empty table that carries the column schema. One new row is added to it and written back
    ''' through UpdateDataSet with the same select.
    ''' </summary>
    Private Sub ReadFileHeader(ByVal FVUFields() As String)
        On Error GoTo PROC_ERR
        ' If the line has fewer fields than an index used below, reading it raises an error. The
        ' handler then reports it, and the header row is not saved.
        strCertificateAY = FVUFields(15)
        Dim strSqlString As String
        Dim rsCertHeader As DataTable
        Dim rsCertHeaderRow As DataRow

        strSqlString = "Delete From TDS_TRACES_Certificate_FileHeader_16 " & _
        " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(FVUFields(15)) & "' And FormType='16'"
        Call RunSql(strSqlString)

        strSqlString = "Select * From TDS_TRACES_Certificate_FileHeader_16 " & _
                    " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(FVUFields(15)) & "' And FormType='16'"
        rsCertHeader = GetTable(strSqlString)
        rsCertHeaderRow = rsCertHeader.NewRow

        rsCertHeaderRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        rsCertHeaderRow.Item("AY") = FVUFields(15)
        ' This keeps txtAY in step with the file, so "2024" becomes "2024-2025".
        txtAY.Text = FVUFields(15) & "-" & Val(FVUFields(15)) + 1
        rsCertHeaderRow.Item("DeductorName") = Trim((FVUFields(3)))
        rsCertHeaderRow.Item("DeductorAddress1") = Trim((FVUFields(4)))
        rsCertHeaderRow.Item("DeductorAddress2") = Trim((FVUFields(5)))
        rsCertHeaderRow.Item("DeductorAddress3") = Trim((FVUFields(6)))
        rsCertHeaderRow.Item("DeductorAddress4") = Trim((FVUFields(7)))
        rsCertHeaderRow.Item("DeductorAddress5") = Trim((FVUFields(8)))
        rsCertHeaderRow.Item("DeductorState") = Trim((FVUFields(9)))
        rsCertHeaderRow.Item("DeductorPincode") = Trim((FVUFields(10)))
        rsCertHeaderRow.Item("DeductorPhone") = Trim((FVUFields(11)))
        rsCertHeaderRow.Item("DeductorEmail") = Trim((FVUFields(12)))
        rsCertHeaderRow.Item("DeductorPAN") = Trim((FVUFields(13)))
        rsCertHeaderRow.Item("DeductorTAN") = Trim((FVUFields(14)))
        rsCertHeaderRow.Item("ProvReceiptNo") = Trim((FVUFields(17)))
        rsCertHeaderRow.Item("CITName") = Trim((FVUFields(18)))
        rsCertHeaderRow.Item("CITAddress1") = Trim((FVUFields(19)))
        rsCertHeaderRow.Item("CITAddress2") = Trim((FVUFields(20)))
        rsCertHeaderRow.Item("CITAddress3") = Trim((FVUFields(21)))
        rsCertHeaderRow.Item("CITAddress4") = Trim((FVUFields(22)))
        rsCertHeaderRow.Item("CITAddress5") = Trim((FVUFields(23)))
        rsCertHeaderRow.Item("CitCity") = Trim((FVUFields(24)))
        rsCertHeaderRow.Item("CITPin") = Trim((FVUFields(25)))
        If Len(FVUFields(26)) > 5 Then
            ' The portal date is read as yyyyMMdd (or yyyy-MM-dd, its dashes dropped for the
            ' month) and rearranged, so "20240401" becomes "01/04/2024" before CDate. CDate reads
            ' that string in the current culture's date order.
            rsCertHeaderRow.Item("PeriodFrom") = CDate(Microsoft.VisualBasic.Right(Trim((FVUFields(26))), 2) & "/" & Microsoft.VisualBasic.Mid(Replace(Trim(FVUFields(26)), "-", ""), 5, 2) & "/" & Microsoft.VisualBasic.Left(Trim((FVUFields(26))), 4)).ToString("dd-MMM-yyyy")
        Else
            ' A short or empty date falls back to the start of the selected financial year, so
            ' "2023-2024" gives "01-04-2023". This fallback uses dd-MM-yyyy, while parsed dates
            ' are stored as dd-MMM-yyyy.
            rsCertHeaderRow.Item("PeriodFrom") = "01-04-" & frmAssesseeIndex.cboFY.Text.Substring(0, 4)
        End If
        If Len(FVUFields(27)) > 5 Then
            rsCertHeaderRow.Item("PeriodTo") = CDate(Microsoft.VisualBasic.Right(Trim(FVUFields(27)), 2) & "/" & Microsoft.VisualBasic.Mid(Replace(Trim(FVUFields(27)), "-", ""), 5, 2) & "/" & Microsoft.VisualBasic.Left(Trim((FVUFields(27))), 4)).ToString("dd-MMM-yyyy")

        Else
            ' The fallback end date is 31 March of the financial year's last year, so "2023-2024"
            ' gives "31-03-2024".
            rsCertHeaderRow.Item("PeriodTo") = "31-03-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
        End If

        ' The last-updated field is parsed by CDate as it stands, using the current culture. A
        ' value it cannot read raises an error, and the header row is not saved.
        rsCertHeaderRow.Item("LastUudatedOn") = CDate(Trim((FVUFields(28)))).ToString("dd-MMM-yyyy")
        rsCertHeaderRow.Item("FormType") = "16"
        rsCertHeader.Rows.Add(rsCertHeaderRow)
        Call UpdateDataSet(strSqlString, rsCertHeader)
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm16Traces : ReadFileHeader " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Replaces the stored trailer for strCertificateAY with one row built from fields 1 to 5.
    ''' Using the same delete, then select, then add, then update sequence as the header means the
    ''' table always holds one row per assessee, year and form type.
    ''' </summary>
    Private Sub ReadFileTraler(ByVal FVUFields() As String)
        On Error GoTo PROC_ERR
        Dim strSqlString As String
        Dim rsCertTraler As New DataTable
        Dim rsCertTralerRow As DataRow

        strSqlString = "Delete From TDS_TRACES_Certificate_File_Traler_16 " & _
        " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
        Call CheckDatabaseConnection()
        Call RunSql(strSqlString)
        strSqlString = "Select * From TDS_TRACES_Certificate_File_Traler_16 " & _
                    " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & SqlText(strCertificateAY) & "' And FormType='16'"
        rsCertTraler = GetTable(strSqlString)
        rsCertTralerRow = rsCertTraler.NewRow
        rsCertTralerRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' The year comes from the shared field set by the last FH line, not from the trailer
        ' itself.
        rsCertTralerRow.Item("AY") = strCertificateAY

        rsCertTralerRow.Item("FormType") = "16"
        rsCertTralerRow.Item("UtilityVersion") = Trim((FVUFields(1)))
        rsCertTralerRow.Item("AuthorizePerson") = Trim((FVUFields(2)))
        rsCertTralerRow.Item("AuthorizePersonFatherName") = Trim((FVUFields(3)))
        rsCertTralerRow.Item("Designation") = Trim((FVUFields(4)))
        rsCertTralerRow.Item("CityPlace") = Trim((FVUFields(5)))
        rsCertTraler.Rows.Add(rsCertTralerRow)
        Call UpdateDataSet(strSqlString, rsCertTraler)
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm16Traces : ReadFileTraler " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

End Class
