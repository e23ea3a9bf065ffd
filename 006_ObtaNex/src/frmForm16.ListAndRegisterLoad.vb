' Fills the certificate picker and the certificate register grid for the current assessee,
' assessment year and certificate type, and prepares the form when it opens. The certificate type
' comes from the radManual, rad24Q and radComputation options, which map to FormType values
' '16-Manual', '16-24Q' and '16-Corporate'. Each query is built for SQL Server or MySQL depending
' on blnIsMySql, and CheckDatabaseConnection is called before each database read. The Load handler
' first runs the table checks, then derives txtAY from the financial year in frmAssesseeIndex.
' LoadSavedList and LoadRegister then filter on the first four characters of txtAY.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebinds cboCertificateList to the saved certificates of the chosen type, showing "name -
    ''' PAN" and using CertificateNo as the value. Errors are shown in a message box, and
    ''' blnLoadList is cleared on both the normal and the error exit.
    ''' </summary>
    Private Sub LoadSavedList()
        On Error GoTo err_Renamed
        ' Stays True for the whole rebinding, including the DataSource changes below, and is reset
        ' only at err_Exit.
        blnLoadList = True
        Dim strSQL As String = ""
        Dim dt As New DataTable

        ' Unbinding first leaves the list empty when the query returns no rows, because the
        ' rebinding below is skipped in that case.
        cboCertificateList.DataSource = Nothing

        Call CheckDatabaseConnection()
        If radManual.Checked = True Then
            ' The three branches differ only in FormType and in how the display text is joined.
            ' SQL Server joins with +, and MySQL needs concat().
            If blnIsMySql = False Then
                ' AY is the first four characters of txtAY. For example, "2019-2020" gives '2019'.
                strSQL = "Select " & _
                         "CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name " & _
                         " From TDS_TRACES_Certificate_Info_16 " & _
                         "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                         "And FormType='16-Manual' " & _
                         "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "
            Else
                strSQL = "Select " & _
                         "CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name " & _
                         " From TDS_TRACES_Certificate_Info_16 " & _
                         "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                         "And FormType='16-Manual' " & _
                         "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "
            End If
        ElseIf rad24Q.Checked = True Then
            If blnIsMySql = False Then
                strSQL = "Select " & _
                         "CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name " & _
                         " From TDS_TRACES_Certificate_Info_16 " & _
                         "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                         "And FormType='16-24Q' " & _
                         "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "
            Else
                strSQL = "Select " & _
                         "CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name " & _
                         " From TDS_TRACES_Certificate_Info_16 " & _
                         "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                         "And FormType='16-24Q' " & _
                         "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "
            End If
        ElseIf radComputation.Checked = True Then
            If blnIsMySql = False Then
                strSQL = "Select " & _
                             "CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name " & _
                             " From TDS_TRACES_Certificate_Info_16 " & _
                             "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                             "And FormType='16-Corporate' " & _
                             "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "
            Else
                strSQL = "Select " & _
                             "CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name " & _
                             " From TDS_TRACES_Certificate_Info_16 " & _
                             "Where AssesseeNo =" & lblAssesseeNo.Text & "  " & _
                             "And FormType='16-Corporate' " & _
                             "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' "

            End If
        End If
        ' Must be appended before the ORDER BY clause, because the WHERE conditions cannot come
        ' after it.
        If chkShowNilTDSCertificate.Checked Then
            strSQL = strSQL + " And TotalTDSDeducted=0"
        End If

        strSQL = strSQL + "  Order by DeducteeName"

        dt = GetTable(strSQL)
        ' With zero rows the combo stays unbound from the earlier reset.
        If dt.Rows.Count > 0 Then
            cboCertificateList.DisplayMember = dt.Columns("Name").ColumnName
            cboCertificateList.ValueMember = dt.Columns("CertificateNo").ColumnName
            ' DisplayMember and ValueMember are set before DataSource, so the list binds straight
            ' to the right columns.
            cboCertificateList.DataSource = dt
            ' Clears the selection binding makes, so no certificate appears chosen until the user
            ' picks one.
            cboCertificateList.SelectedIndex = -1
        End If
err_Exit:
        blnLoadList = False
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm16  : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume err_Exit
    End Sub
    Private Sub LoadRegister()
        On Error GoTo err_Renamed
        Cursor = Cursors.WaitCursor
        ' Setting RowCount to 0 before 50 removes the previous contents, so the grid starts blank.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = 50
        Dim strSQL As String
        Dim i As Integer
        Dim strFormType As String = ""
        Dim strCertificatePrefix As String = ""
        If radManual.Checked Then
            strFormType = "16-Manual"
            ' The prefix repeats the pattern of certificate numbers for this type: letter, first
            ' three TAN characters, financial year, then the running number. For example, TAN
            ' "ABCD01234X" and FY "2018-2019" give "M-ABC-2018-2019-".
            strCertificatePrefix = "M" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
        ElseIf rad24Q.Checked Then
            strFormType = "16-24Q"
            strCertificatePrefix = "E" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
        ElseIf radComputation.Checked Then
            strFormType = "16-Corporate"
            strCertificatePrefix = "C" & "-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
        End If
        i = 1

        strSQL = "Select * From TDS_TRACES_Certificate_Info_16 " & _
                 "Where AssesseeNo=" & lblAssesseeNo.Text & _
                 " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' " & _
                 "And FormType='" & strFormType & "'"

        If blnIsMySql = False Then
            ' Removing the prefix leaves only the running number, which is sorted as a number. For
            ' example, "M-ABC-2018-2019-12" becomes 12, so it sorts after "...-9", not before it
            ' as text order would put it.
            strSQL = strSQL & " Order by Convert(bigint,Replace(CertificateNo,'" & Replace(strCertificatePrefix, "'", "''") & "',''))"
        Else
            ' On MySQL the stripped remainder is cast to an unsigned number, so "9" comes before "10".
            strSQL = strSQL & " Order by Cast(Replace(CertificateNo,'" & Replace(strCertificatePrefix, "'", "''") & "','') As Unsigned)"
        End If

        Dim dt As New DataTable
        Dim dr As DataRow
        Call CheckDatabaseConnection()
        dt = GetTable(strSQL)

        For i = 0 To dt.Rows.Count - 1
            dr = dt.Rows(i)
            ' Keeps a spare empty row below the data. At i = 49 the count is 50, so the grid grows
            ' to 51, and from then on it grows by one row for each further certificate.
            If i >= sprRegister_Sheet1.RowCount - 1 Then
                sprRegister_Sheet1.RowCount = sprRegister_Sheet1.RowCount + 1
            End If
            ' Null columns become empty text, so no DBNull reaches a cell.
            sprRegister_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dr("CertificateNo")) = True, "", dr("CertificateNo"))
            Dim strCertNo As String
            ' The certificate number is read back from the cell, so the per-row queries below use
            ' the same text that is shown.
            strCertNo = sprRegister_Sheet1.Cells(i, 0).Text
            sprRegister_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dr("CertificateNumber")) = True, "", dr("CertificateNumber"))
            sprRegister_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dr("CertificateStatus")) = True, "", dr("CertificateStatus"))
            ' Issued rows are tinted green. Any other status, including empty, is shown as
            ' "Prepared" on a white row.
            Select Case sprRegister_Sheet1.Cells(i, 2).Text
                Case "Prepared"
                    sprRegister_Sheet1.Rows(i).BackColor = Color.White
                Case "Issued"
                    sprRegister_Sheet1.Rows(i).BackColor = Color.PaleGreen
                Case Else
                    sprRegister_Sheet1.Cells(i, 2).Text = "Prepared"
                    sprRegister_Sheet1.Rows(i).BackColor = Color.White
            End Select

            sprRegister_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dr("PeriodFrom")) = True, "", dr("PeriodFrom"))
            sprRegister_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dr("PeriodTo")) = True, "", dr("PeriodTo"))
            sprRegister_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dr("DeducteeName")) = True, "", dr("DeducteeName"))
            sprRegister_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(dr("DeducteePAN")) = True, "", dr("DeducteePAN"))

            ' Part B is looked up per certificate, with the same assessee, AY and form type. If
            ' there is no matching row, columns 7 and 8 stay blank.
            strSQL = "Select TotalIncome,BalanceTaxPayable,TotalTDS From TDS_TRACES_Form_16_PartB " & _
                     "Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' " & _
                     "And FormType ='" & strFormType & "' " & _
                     "And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                ' The reader is closed before the next query. This lets the following
                ' CheckDatabaseConnection and GetReader calls run in the same loop pass.
                Dim reader As SqlDataReader = GetReader(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(reader("TotalIncome")) = True, "", reader("TotalIncome"))
                    sprRegister_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(reader("BalanceTaxPayable")) = True, "", reader("BalanceTaxPayable"))
                End If
                reader.Close()
            Else
                Dim reader As MySqlDataReader = GetReaderMysql(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(reader("TotalIncome")) = True, "", reader("TotalIncome"))
                    sprRegister_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(reader("BalanceTaxPayable")) = True, "", reader("BalanceTaxPayable"))
                End If
                reader.Close()
            End If
            sprRegister_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(dr("TotalTDSDeducted")) = True, "", dr("TotalTDSDeducted"))
            sprRegister_Sheet1.Cells(i, 10).Text = IIf(IsDBNull(dr("TotalTDSDeposited")) = True, "", dr("TotalTDSDeposited"))

            strSQL = "Select " & _
                         "CertificateNo,Count(*) as AnnexureIRecords " & _
                            "From TDS_TRACES_AnnexureI_BIN_Details_16  " & _
                             "Where AssesseeNo =" & lblAssesseeNo.Text & " " & _
                             "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' " & _
                             "And FormType ='" & strFormType & "' " & _
                             "And CertificateNo='" & Replace(strCertNo, "'", "''") & "' " & _
                             "Group By CertificateNo"
            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                Dim reader As SqlDataReader = GetReader(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(reader("AnnexureIRecords")) = True, "0", reader("AnnexureIRecords"))
                End If
                reader.Close()
            Else
                Dim reader As MySqlDataReader = GetReaderMysql(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(reader("AnnexureIRecords")) = True, "0", reader("AnnexureIRecords"))
                End If
                reader.Close()
            End If
            ' The same counting pattern fills column 12 from the Annexure II table.
            strSQL = "Select " & _
                         "CertificateNo,Count(*) as AnnexureIIRecords " & _
                            "From TDS_TRACES_AnnexureII_TDS_Details_16  " & _
                             "Where AssesseeNo =" & lblAssesseeNo.Text & " " & _
                             "And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' " & _
                             "And FormType ='" & strFormType & "' " & _
                             "And CertificateNo='" & Replace(strCertNo, "'", "''") & "' " & _
                             "Group By CertificateNo"
            Call CheckDatabaseConnection()
            If blnIsMySql = False Then
                Dim reader As SqlDataReader = GetReader(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(reader("AnnexureIIRecords")) = True, "0", reader("AnnexureIIRecords"))
                End If
                reader.Close()
            Else
                Dim reader As MySqlDataReader = GetReaderMysql(strSQL)
                If reader.Read Then
                    sprRegister_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(reader("AnnexureIIRecords")) = True, "0", reader("AnnexureIIRecords"))
                End If
                reader.Close()
            End If

        Next i
' Reached on normal completion and after an error, so the cursor is always restored.
err_Exit:
        Cursor = Cursors.Default
        Exit Sub
err_Renamed:
        MsgBox("frmForm16 - LoadRegister :" & vbCrLf & Err.Description, MsgBoxStyle.OkOnly)
        Resume err_Exit
    End Sub

    ''' <summary>
    ''' Prepares the form on opening. It runs the table checks, takes its look and year from
    ''' frmAssesseeIndex, then sets the default certificate type and visible controls by edition
    ''' flag.
    ''' </summary>
    Private Sub frmForm16_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed
        ' These checks run before any query on this form, so LoadSavedList and LoadRegister can
        ' assume the certificate, Part B and annexure tables are present.
        Call CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        Call CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        Call CheckTableTDS_TRACES_Certificate_File_Traler_16()
        Call CheckTableTDS_TRACES_Certificate_FileHeader_16()
        Call CheckTableTDS_TRACES_Certificate_Info_16()
        Call CheckTableTDS_TRACES_Form_16_PartB()
        Call CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        Call CheckTableTDS_TRACES_Form16_Deduction10_Details()
        Call CheckTableTDS_TRACES_Form16_Investment_Details()
        Call CheckTableTDS_TRACES_Form16_Other_Income_Details()
        Call CheckTableTDS_TRACES_Form16_Payment_Summary()

        ' Cleared here and again at err_Exit, so setting the margin text boxes below runs with the
        ' flag False.
        blnMarginChange = False
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        Dim imD = New FarPoint.Win.Spread.InputMap
        ' In each of these six grids, F2 starts editing the current cell while the grid has focus.
        imD = Me.sprDeduction.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        imD = Me.sprAnnexureI.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        imD = Me.sprAnnexureII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        imD = Me.sprInvestment.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        imD = Me.sprOtherIncome.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        imD = Me.sprSection10.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imD.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        ' Keeps the tab control 30 pixels narrower than the MDI parent.
        tab16.Width = MDIParent1.Width - 30

        ' The form, panels, buttons and tab control all reuse the image of
        ' frmAssesseeIndex.btnImage.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        frBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        frBulkExport.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteSelected.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteAll.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdExit.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdMergeUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        tab16.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab16.BackgroundImageLayout = ImageLayout.Stretch

        ' Characters 5 to 8 of the financial year give the AY start, and the end is that value
        ' plus one. For example, "2018-2019" gives "2019-2020".
        txtAY.Text = frmAssesseeIndex.cboFY.Text.Substring(5, 4) & "-" & Val(frmAssesseeIndex.cboFY.Text.Substring(5, 4)) + 1

        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' Runs the receipt-number autofill as if its button were clicked, before ResetForm.
        btnAutoFillReceiptNo_Click(sender, e)
        Call ResetForm(False)

        ' This is a string comparison. It works for years in the "yyyy-yyyy" form, so "2019-2020"
        ' picks the 4% wording and "2017-2018" picks the 3% one.
        If frmAssesseeIndex.cboFY.Text >= "2018-2019" Then
            lblCess.Text = "16.         Health & Education cess @ 4% (on tax computed at S. No. 14 + 15)"
        Else
            lblCess.Text = "16.         Education cess @ 3% (on tax computed at S. No. 14 + 15)"
        End If

        Dim shtTop As Short, shtLeft As Short

        ' GetMargin fills the saved left and top margins for "Form16", and they are copied into
        ' the margin boxes.
        GetMargin("Form16", shtLeft, shtTop)
        txtLeft.Text = shtLeft
        txtTop.Text = shtTop

        txtCertificateNo.Text = ""

        ' Standard forces the manual type and hides the other options and the quarter controls.
        ' Professional and Corporate default to 24Q and computation with the quarter controls
        ' shown.
        If blnETDSStandard Then
            radManual.Checked = True
            rad24Q.Visible = False
            radComputation.Visible = False
            lblQ1.Visible = False
            lblQ2.Visible = False
            lblQ3.Visible = False
            lblQ4.Visible = False
            cboQ1.Visible = False
            cboQ2.Visible = False
            cboQ3.Visible = False
            cboQ4.Visible = False
        ElseIf blnETDSProfessional Then
            rad24Q.Checked = True
            lblQ1.Visible = True
            lblQ2.Visible = True
            lblQ3.Visible = True
            lblQ4.Visible = True
            cboQ1.Visible = True
            cboQ2.Visible = True
            cboQ3.Visible = True
            cboQ4.Visible = True
        ElseIf blnETDSCorporate Then
            radComputation.Checked = True
            lblQ1.Visible = True
            lblQ2.Visible = True
            lblQ3.Visible = True
            lblQ4.Visible = True
            cboQ1.Visible = True
            cboQ2.Visible = True
            cboQ3.Visible = True
            cboQ4.Visible = True
        End If

        ' Runs after the edition block, so the computation option is visible only for Corporate,
        ' whatever the earlier branches set.
        If blnETDSCorporate Then
            radComputation.Visible = True
        Else
            radComputation.Visible = False
        End If

        ' Appends the assessee name to the title on each load.
        Me.Text = Me.Text + "- " + strAssesseeName

err_Exit:
        blnMarginChange = False
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm16  : frmForm16_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume err_Exit
    End Sub

End Class
