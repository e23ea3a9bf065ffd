' Imports a TRACES Form 16 Part-A file (plain text, or a zip that is first unpacked) into the
' certificate tables, and lists the saved certificates for the assessee and year. The file is read
' line by line and split on "^"; the first field picks the record type. An FH line stores the year
' in strCertificateAY and rewrites the header row. An FT line rewrites the trailer row, deletes
' the year's certificate data and loads the four target tables. Each SP line goes to
' ReadCertificateDetails with those tables, which are saved once the whole file is read. The order
' matters: FH must come before FT so that the deletes use the file's year, and SP lines are added
' to the tables loaded at FT.
Imports System.IO
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.Shared
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cboCertificateList with the certificates saved for this assessee, form type and year.
    ''' blnLoadList stays True while the combo is rebound and is cleared on both the normal and the
    ''' error path.
    ''' </summary>
    Private Sub LoadSavedList()
        On Error GoTo Err_Load
        blnLoadList = True
        Dim strSQL As String
        Dim rsTmp As New DataTable

        ' The data source is cleared first, so an empty result leaves the combo empty instead of
        ' still showing the previous list.
        cboCertificateList.DataSource = Nothing
        CheckDatabaseConnection()
        ' The two queries differ only in how they join the name and PAN: "+" in the non-MySQL
        ' branch and concat() in MySQL. The year filter is the first four characters of txtAY, so
        ' "2019-2020" filters on AY '2019'.
        If blnIsMySql = False Then
            strSQL = "Select CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name " & _
                   " From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & "  And FormType='" & strFormType & "' And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "'  " & _
                   " Order by DeducteeName"
        Else
            strSQL = "Select CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name " & _
                    " From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & "  And FormType='" & strFormType & "' And AY ='" & EscapeSqlText(Strings.Left(txtAY.Text, 4)) & "'  " & _
                    " Order by DeducteeName"
        End If
        rsTmp = GetTable(strSQL)
        If rsTmp.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource is bound. SelectedIndex -1
            ' leaves no certificate selected after binding.
            cboCertificateList.DisplayMember = rsTmp.Columns.Item("Name").ColumnName
            cboCertificateList.ValueMember = rsTmp.Columns.Item("CertificateNo").ColumnName
            cboCertificateList.DataSource = rsTmp
            cboCertificateList.SelectedIndex = -1
        End If

Exit_Load:
        blnLoadList = False
        Exit Sub
Err_Load:
        MsgBox("Error at frmForm16TRACESFY1819  : LoadSavedList " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume Exit_Load
    End Sub

    ''' <summary>
    ''' Runs the CheckTable routines for all nine TRACES tables before anything else. LoadSavedList
    ''' and the import both query these tables.
    ''' </summary>
    Private Sub frmForm16TRACESFY1819_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Form_load


        Call CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        Call CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        Call CheckTableTDS_TRACES_Certificate_File_Traler_16()
        Call CheckTableTDS_TRACES_Certificate_FileHeader_16()
        Call CheckTableTDS_TRACES_Certificate_Info_16()
        Call CheckTableTDS_TRACES_Form_16New_PartB()
        Call CheckTableTDS_TRACES_Form16New_ChapVIA_Details()
        Call CheckTableTDS_TRACES_Form16New_OtherDeduction10_Details()
        Call CheckTableTDS_TRACES_Form16_Payment_Summary()

        blnMarginChange = False
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        Dim inputMap1 As New InputMap

        ' In each of the four spreads, F2 is mapped to StartEditing while that spread has focus.
        inputMap1 = sprDeduction.GetInputMap(InputMapMode.WhenFocused)
        inputMap1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        inputMap1 = sprAnnexureI.GetInputMap(InputMapMode.WhenFocused)
        inputMap1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        inputMap1 = sprAnnexureII.GetInputMap(InputMapMode.WhenFocused)
        inputMap1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

        inputMap1 = sprSection10.GetInputMap(InputMapMode.WhenFocused)
        inputMap1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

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
        ' Derives the year from the last four characters of cboFY. Since "+" binds tighter than
        ' "&", a cboFY ending in "2019" gives "2019" & "-" & 2020, which is "2019-2020".
        txtAY.Text = Strings.Right(frmAssesseeIndex.cboFY.Text, 4) & "-" & Val(Strings.Right(frmAssesseeIndex.cboFY.Text, 4)) + 1
        mskDate.Text = Today.ToString("dd/MM/yyyy")

        ' Must run after txtAY is set, because the list is filtered on txtAY.
        LoadSavedList()

        Dim iLeft As Short
        Dim iTop As Short
        ' The margins saved under the key "TRACES16NewFY1819" are read into iLeft and iTop and
        ' shown in the two text boxes.
        Call GetMargin("TRACES16NewFY1819", iLeft, iTop)
        txtLeft.Text = iLeft
        txtTop.Text = iTop
        If blnETDSCorporate = True Then
            chkFillFromComputation.Visible = True
        Else
            chkFillFromComputation.Visible = False
        End If

        Me.Text = Me.Text + "- " + strAssesseeName

' blnMarginChange is reset here, after txtLeft and txtTop have been filled, on both the normal and
' the error path.
Exit_Form_Load:
        blnMarginChange = False
        Exit Sub
Err_Form_load:
        MsgBox("Error at frmForm16TRACESFY1819  : frmForm16TRACESFY1819_Load " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume Exit_Form_Load
    End Sub


    Private Sub btnImportFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportFile.Click
        Dim strSQLSummary As String
        Dim strSQLInfo As String
        Dim strSQLAnnII As String
        Dim strSQLAnnI As String
        On Error GoTo err_import

        Dim rs As New DataTable
        Dim rsDEduction As New DataTable
        Dim rsPartBAnnI As New DataTable
        Dim rsAnnI As New DataTable

        Dim strSQL As String
        Dim strFilePath As String

        Dim dLine As String
        Dim fd As OpenFileDialog = New OpenFileDialog()

        Dim strPath As String

        blnAutoFillPartB = False
        ' Filter 1 (text files) is selected by default; the zip filter is the second entry.
        fd.Filter = "TRACES Form 16 - PartA - Text File (*.txt)| *.txt|TRACES Form 16 Part-A Zip File (*.zip)| *.zip"
        fd.FilterIndex = 1


        If fd.ShowDialog() = DialogResult.Cancel Then Exit Sub


        strFilePath = fd.FileName
        ' Zip files are detected from the last four characters of the path, compared without
        ' regard to case.
        If UCase(Strings.Right(strFilePath, 4)) = ".ZIP" Then
            strPath = strFilePath
            ' Shell waits for UNZipApp, which extracts the .txt beside the zip and deletes the zip.
            ' Double quotes are stripped from the TAN so it cannot end the quoted argument early.
            Shell(Application.StartupPath & "\UNZipApp.exe """ & Replace(txtTAN.Text, """", "") & """ """ & strPath & """", AppWinStyle.Hide, True)
            ' This confirmation appears only for zip files, and only after UNZipApp has already
            ' run. A plain text file is imported without any prompt.
            If MsgBox("This will delete all the certificate for the AY in File and regenerate the certificate" & vbCrLf & "Do you want to continue?", vbYesNo + vbQuestion) = vbNo Then
                Exit Sub
            End If
            ' The path is switched only when the zip no longer exists. Replace with
            ' CompareMethod.Text ignores case, so "C:\In\F16.ZIP" becomes "C:\In\F16.txt".
            If System.IO.File.Exists(strPath) = False Then
                strFilePath = Replace(strFilePath, ".zip", ".txt", 1, -1, CompareMethod.Text)
            End If
        End If


        ' The reader stays open for the whole loop and is closed only after the last line is read.
        Dim fileReader As System.IO.StreamReader = System.IO.File.OpenText(strFilePath)

        Dim rowCount As Long = 1
        ' The preallocated array is replaced on every line by the result of Split, so its size of
        ' 101 is never used.
        Dim dLineArr() As String = New String(100) {}
        ' strPrevCertNo is cleared at the start of every import.
        strPrevCertNo = ""
        While fileReader.EndOfStream <> True
            dLine = fileReader.ReadLine()
            ' Blank lines are skipped. Any record type other than FH, FT or SP is ignored.
            If dLine <> "" Then
                dLineArr = Split(dLine, "^")
                Select Case dLineArr(0)
                    Case "FH"
                        Call ReadFileHeader(dLineArr)
                    Case "FT"
                        Call ReadFileTraler(dLineArr)
                        strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary  " & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        Call RunSql(strSQL)

                        strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16  " & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        Call RunSql(strSQL)

                        strSQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16  " & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        Call RunSql(strSQL)

                        strSQL = "Delete From TDS_TRACES_Certificate_Info_16  " & _
                                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        Call RunSql(strSQL)

                        ' These selects run right after the matching deletes, so they return empty
                        ' tables that carry the columns. ReadCertificateDetails adds the SP rows
                        ' to them, and UpdateDataSet later saves them with the same SQL.
                        strSQLSummary = "Select * From TDS_TRACES_Form16_Payment_Summary  " & _
                            " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        rs = GetTable(strSQLSummary)
                        strSQLInfo = "Select * From TDS_TRACES_Certificate_Info_16  " & _
                           " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        rsPartBAnnI = GetTable(strSQLInfo)
                        strSQLAnnII = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16  " & _
                          " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        rsDEduction = GetTable(strSQLAnnII)

                        strSQLAnnI = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16  " & _
                          " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
                        rsAnnI = GetTable(strSQLAnnI)

                    ' SP lines fill the four tables loaded at FT. If an SP line comes before any
                    ' FT line, it gets the empty DataTables created at the start of this method.
                    Case "SP"
                        Call ReadCertificateDetails(dLineArr, rsPartBAnnI, rs, rsDEduction, rsAnnI)
                End Select
            End If
            rowCount += 1
        End While
        fileReader.Close()

        ' Writes all four tables back after the file is read, certificate info first. Each call
        ' reuses the select text that loaded that table.
        Call UpdateDataSet(strSQLInfo, rsPartBAnnI)
        Call UpdateDataSet(strSQLSummary, rs)
        Call UpdateDataSet(strSQLAnnII, rsDEduction)
        Call UpdateDataSet(strSQLAnnI, rsAnnI)

        MsgBox("Certificated Imported Successfully from the file", vbInformation)
        ' ReadFileHeader has already set txtAY to the file's year, so the refreshed list shows the
        ' certificates just imported.
        LoadSavedList()
Exit_Import:
        Exit Sub
err_import:
        MsgBox("Error at frmForm16TRACESFY1819 : btnImportFile_Click " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume Exit_Import
    End Sub

    ''' <summary>
    ''' Replaces the header row for this assessee, form type and year. Field 15 holds the year;
    ''' fields 3-14 hold the deductor details and fields 17-25 the CIT details.
    ''' </summary>
    Private Sub ReadFileHeader(ByVal FVUFields As String())
        '--------------------------------
        'Purpose    :   Reads File Header
        '--------------------------------
        On Error GoTo Err_Header

        Dim strSQL As String
        Dim rs As DataTable
        Dim dtrow As DataRow

        ' Stored before anything else, because ReadFileTraler and the deletes in
        ' btnImportFile_Click use strCertificateAY as their year filter.
        strCertificateAY = FVUFields(15)

        ' Delete-then-insert keeps one header row per assessee, year and form type, even when the
        ' same file is imported again.
        strSQL = "Delete From TDS_TRACES_Certificate_FileHeader_16  " & _
                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(FVUFields(15)) & "' And FormType='" & strFormType & "'"
        RunSql(strSQL)

        rs = New DataTable
        strSQL = "Select * From TDS_TRACES_Certificate_FileHeader_16  " & _
                " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(FVUFields(15)) & "' And FormType='" & strFormType & "'"
        rs = GetTable(strSQL)

        dtrow = rs.NewRow
        dtrow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrow("AY") = FVUFields(15)
        ' Also sets txtAY, so a file year of "2019" becomes "2019-2020" and LoadSavedList then
        ' lists that year.
        txtAY.Text = FVUFields(15) & "-" & Val(FVUFields(15)) + 1
        dtrow("DeductorName") = Trim(FVUFields(3))                      '1 Deductor information
        dtrow("DeductorAddress1") = Trim(FVUFields(4))                  '1 Deductor information
        dtrow("DeductorAddress2") = Trim(FVUFields(5))                  '1 Deductor information
        dtrow("DeductorAddress3") = Trim(FVUFields(6))                  '1 Deductor information
        dtrow("DeductorAddress4") = Trim(FVUFields(7))                  '1 Deductor information
        dtrow("DeductorAddress5") = Trim(FVUFields(8))                  '1 Deductor information
        dtrow("DeductorState") = Trim(FVUFields(9))                  '1 Deductor information
        dtrow("DeductorPincode") = Trim(FVUFields(10))                  '1 Deductor information
        dtrow("DeductorPhone") = Trim(FVUFields(11))                  '1 Deductor information
        dtrow("DeductorEmail") = Trim(FVUFields(12))                  '1 Deductor information
        dtrow("DeductorPAN") = Trim(FVUFields(13))                  '1 Deductor information
        dtrow("DeductorTAN") = Trim(FVUFields(14))                  '1 Deductor TAN
        dtrow("ProvReceiptNo") = Trim(FVUFields(17))                  '2 CIT Details
        dtrow("CITName") = Trim(FVUFields(18))                  '2 CIT Details
        dtrow("CITAddress1") = Trim(FVUFields(19))                  '2 CIT Details
        dtrow("CITAddress2") = Trim(FVUFields(20))                  '2 CIT Details
        dtrow("CITAddress3") = Trim(FVUFields(21))                  '2 CIT Details
        dtrow("CITAddress4") = Trim(FVUFields(22))                  '2 CIT Details
        dtrow("CITAddress5") = Trim(FVUFields(23))                  '2 CIT Details
        dtrow("CitCity") = Trim(FVUFields(24))                  '2 CIT Details
        dtrow("CITPin") = Trim(FVUFields(25))                  '2 CIT Details

        ' IsDate is checked on the raw field. When it fails, PeriodFrom falls back to 1 April of
        ' the first four characters of cboFY.
        If IsDate(FVUFields(26)) Then
            ' The field is rearranged into day/month/year from its last two characters, characters
            ' 6-7 and 1-4 (a delimited yyyy-MM-dd), then stored as dd-MMM-yyyy.
            dtrow("PeriodFrom") = CDate(Strings.Right(Trim(FVUFields(26)), 2) & "/" & Mid(Trim(FVUFields(26)), 6, 2) & "/" & Strings.Left(Trim(FVUFields(26)), 4)).ToString("dd-MMM-yyyy")
        Else
            ' The fallback is written as dd-MM-yyyy, so a cboFY starting with "2018" gives
            ' "01-04-2018". The parsed branch writes dd-MMM-yyyy instead.
            dtrow("PeriodFrom") = "01-04-" & frmAssesseeIndex.cboFY.Text.Substring(0, 4)
        End If

        ' Same rearrangement as PeriodFrom. The fallback is 31 March of the last four characters
        ' of cboFY, so a cboFY ending in "2019" gives "31-03-2019".
        If IsDate(FVUFields(27)) Then
            dtrow("PeriodTo") = CDate(Strings.Right(Trim(FVUFields(27)), 2) & "/" & Mid(Trim(FVUFields(27)), 6, 2) & "/" & Strings.Left(Trim(FVUFields(27)), 4)).ToString("dd-MMM-yyyy")
        Else
            dtrow("PeriodTo") = "31-03-" & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
        End If

        ' Unlike the period dates, field 28 goes to CDate without an IsDate check. A value that
        ' cannot be parsed raises an error that jumps to Err_Header, so the row is never added or
        ' saved.
        dtrow("LastUudatedOn") = CDate(Trim(FVUFields(28))).ToString("dd-MMM-yyyy")
        dtrow("FormType") = strFormType
        rs.Rows.Add(dtrow)
        ' The select text that loaded the table is passed back so UpdateDataSet can insert the new
        ' row.
        Call UpdateDataSet(strSQL, rs)

EndSub:
        Exit Sub
Err_Header:
        MsgBox("Error at frmForm16TRACESFY1819 : ReadFileHeader " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume EndSub
    End Sub

    ''' <summary>
    ''' Rewrites the single trailer row for the year that the FH line stored in strCertificateAY.
    ''' Fields 1-5 supply the utility version, the authorised person's details and the place.
    ''' </summary>
    Private Sub ReadFileTraler(ByVal FVUFields As String())
        '--------------------------------
        'Purpose    :   Reads File Traler
        '--------------------------------
        On Error GoTo Err_Traler

        Dim strSQL As String
        Dim rs As DataTable
        Dim dtrow As DataRow

        ' As with the header, delete-then-insert leaves exactly one trailer row per assessee, year
        ' and form type.
        strSQL = "Delete From TDS_TRACES_Certificate_File_Traler_16  " & _
            " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
        RunSql(strSQL)

        strSQL = "Select * From TDS_TRACES_Certificate_File_Traler_16  " & _
            " Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & EscapeSqlText(strCertificateAY) & "' And FormType='" & strFormType & "'"
        rs = GetTable(strSQL)

        dtrow = rs.NewRow
        dtrow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrow("AY") = strCertificateAY
        dtrow("FormType") = strFormType
        dtrow("UtilityVersion") = Trim(FVUFields(1))                 '1. Deductor Information
        dtrow("AuthorizePerson") = Trim(FVUFields(2))                 '1. Deductor Information
        dtrow("AuthorizePersonFatherName") = Trim(FVUFields(3))                 '1. Deductor Information
        dtrow("Designation") = Trim(FVUFields(4))                 '1. Deductor Information
        dtrow("CityPlace") = Trim(FVUFields(5))                 '1. Deductor Information

        rs.Rows.Add(dtrow)
        ' Saves the row with the same select text, so the trailer is written before the FT branch
        ' in btnImportFile_Click deletes and reloads the certificate tables.
        Call UpdateDataSet(strSQL, rs)

EndSub:
        Exit Sub
Err_Traler:
        MsgBox("Error at frmForm16TRACESFY1819 : ReadFileTraler " & vbCrLf & Err.Description, vbInformation + vbOKOnly)
        Resume EndSub
    End Sub

End Class
