' Manages the saved Form 16 certificates for the selected assessee and assessment year. On load,
' the form sets up its grids, backgrounds and license-dependent controls. LoadSavedList fills the
' certificate combo box. LoadRegister fills the register grid, one row per certificate, together
' with its Part B totals and annexure counts. Deleting a certificate removes its rows from the
' detail tables and reloads the combo. Every query is keyed by lblAssesseeNo, by the first four
' characters of txtAY, and by a FormType string that depends on which of the three radio buttons
' is checked. blnIsMySql chooses between SQL Server and MySQL syntax.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class frmForm130_16
  Inherits System.Windows.Forms.Form

#Region " Form Methods and Function "
  ''' <summary>
  ''' Binds cboCertificateList to the certificates of the checked form type, showing "DeducteeName -
  ''' DeducteePAN" and using CertificateNo as the value. blnLoadList is True while the list is
  ''' rebuilt, and both the normal and the error exit set it back to False.
  ''' </summary>
  Private Sub LoadSavedList()
    On Error GoTo err_Handler
    '*************************************
    ' All the certificates are displayed in the combobox cboCertificateList
    '*********************************************

    blnLoadList = True
    Dim strSelect As String = ""
    Dim dt2 As DataTable = New DataTable
    Dim dr2 As DataRow
    ' The year key is the first four characters with quotes doubled, so "2024-2025" becomes
    ' "2024". Every AY column in these tables is compared against this four-character form.
    Dim strAY As String = Replace(VB.Left(txtAY.Text, 4), "'", "''")

    ' The old binding is cleared before the query runs. DataSource is only set again when rows
    ' come back, so a year with no certificates leaves the combo empty instead of showing the
    ' previous list.
    cboCertificateList.DataSource = Nothing
    DataGateway.CheckDatabaseConnection()

    ' The SQL Server and MySQL queries differ only in how the name is joined: SQL Server uses +
    ' and MySQL uses concat(). The assessee number is placed unquoted, so lblAssesseeNo must hold
    ' numeric text.
    If Not blnIsMySql Then
      If radManual.Checked = True Then
        strSelect = "Select CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name  " _
        & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
        "  And FormType='16New-Manual' And AY ='" & strAY & "' "

      Else
        If rad24Q.Checked = True Then
          strSelect = "Select CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name  " _
          & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text & _
          "  And FormType='16New-24Q' And AY ='" & strAY & "' "
        Else
          If radComputation.Checked = True Then

            strSelect = "Select CertificateNo, (DeducteeName + ' - ' + DeducteePAN) as Name  " _
            & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text &
            "  And FormType='16New-Corporate' And AY ='" & strAY & "' "
          End If
        End If
      End If
    Else
      If radManual.Checked = True Then
        strSelect = "Select CertificateNo, concat(DeducteeName , ' - ' ,DeducteePAN) as Name  " _
        & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text &
        "  And FormType='16New-Manual' And AY ='" & strAY & "' "

      Else
        If rad24Q.Checked = True Then

          strSelect = "Select CertificateNo, concat(DeducteeName ,' - ' , DeducteePAN) as Name  " _
          & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text &
          "  And FormType='16New-24Q' And AY ='" & strAY & "' "
        Else
          If radComputation.Checked = True Then
            strSelect = "Select CertificateNo, concat(DeducteeName , ' - ' , DeducteePAN) as Name  " _
            & "From TDS_TRACES_Certificate_Info_16 Where AssesseeNo =" & lblAssesseeNo.Text &
            "  And FormType='16New-Corporate' And AY ='" & strAY & "' "
          End If
        End If
      End If
    End If
    ' The nil-TDS filter has to be added before the Order by clause below, because Order by must
    ' end the statement.
    If chkShowNilTDSCertificate.Checked = True Then
      strSelect = strSelect & " And TotalTDSDeducted=0"
    End If
    strSelect = strSelect & "  Order by DeducteeName"
    dt2 = GetTable(strSelect)
    ' Display and value members are set before DataSource so the binding picks them up.
    ' SelectedIndex -1 leaves nothing selected after binding.
    If dt2.Rows.Count > 0 Then
      cboCertificateList.DisplayMember = dt2.Columns("Name").ColumnName
      cboCertificateList.ValueMember = dt2.Columns("CertificateNo").ColumnName
      cboCertificateList.DataSource = dt2
      cboCertificateList.SelectedIndex = -1
    End If

SaveErr:
    blnLoadList = False
    Exit Sub
' After showing the error, Resume SaveErr goes through the normal exit so that blnLoadList is
' still reset.
err_Handler:
    MsgBox("Error at frmForm130_16  : LoadSavedList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume SaveErr
  End Sub
  Private Sub LoadRegister()
    '************************
    ' Displays the List of Certificate in Register
    '**********************
    On Error GoTo err_Handler
    Me.Cursor = Cursors.WaitCursor
    Dim strSQL As String
    Dim dR As DataRow
    Dim intRow As Integer = 0
    Dim strFormType As String = ""
    Dim strPrefix As String = ""
    Dim strAY As String = Replace(VB.Left(txtAY.Text, 4), "'", "''")
        ' Setting RowCount to 0 removes the old rows. Setting it to 50 then gives a fresh sheet
        ' with at least 50 blank rows.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = 50
        If (radManual.Checked = True) Then
            strFormType = "16New-Manual"
            ' The prefix is the type letter, the first three TAN characters and the FY text, each
            ' followed by "-". For example, TAN "ABCD12345E" with FY "2024-2025" gives
            ' "M-ABC-2024-2025-". It is only used to sort the certificate numbers.
            strPrefix = "M-" & VB.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
        Else
            If (rad24Q.Checked = True) Then
                strFormType = "16New-24Q"
                strPrefix = "E-" & VB.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
            Else
                If (radComputation.Checked) Then
                    strFormType = "16New-Corporate"
                    strPrefix = "C-" & VB.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-"
                End If
            End If
        End If
        intRow = 1
        'Genrate SQL and Execute
        strSQL = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And FormType='" & strFormType & "'"
        If blnIsMySql = False Then
            ' The prefix is stripped and the rest is converted to a number, so "...-10" sorts
            ' after "...-9" instead of between "...-1" and "...-2". If the remainder is not
            ' numeric, the conversion raises an error and control goes to err_Handler.
            strSQL = strSQL + " Order by Convert(bigint,Replace(CertificateNo,'" & Replace(strPrefix, "'", "''") & "',''))"

        Else
            strSQL = strSQL + " Order by Cast(Replace(CertificateNo,'" & Replace(strPrefix, "'", "''") & "','') As Unsigned)"
        End If
        Dim dt As DataTable = New DataTable
        DataGateway.CheckDatabaseConnection()
        dt = GetTable(strSQL)
        With dt
            For intRow = 0 To .Rows.Count - 1
              dR = dt.Rows(intRow)
              ' The sheet grows by one row whenever the last row is reached. For example, at
              ' RowCount 50, row index 49 raises it to 51, so there is always a spare row.
              If intRow >= sprRegister_Sheet1.RowCount - 1 Then sprRegister_Sheet1.RowCount = sprRegister_Sheet1.RowCount + 1
                sprRegister_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(dR.Item("CertificateNo")) = True, "", dR.Item("CertificateNo"))
                ' The certificate number is read back from the cell and its quotes doubled,
                ' because it keys the three per-row queries below.
                Dim strCertificateNo As String = Replace(sprRegister_Sheet1.Cells(intRow, 0).Text, "'", "''")
                sprRegister_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(dR.Item("CertificateNumber")) = True, "", dR.Item("CertificateNumber"))
                sprRegister_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(dR.Item("CertificateStatus")) = True, "", dR.Item("CertificateStatus"))
                ' Any status other than "Prepared" or "Issued", including blank, is shown as
                ' "Prepared". Issued rows are tinted pale green.
                Select Case sprRegister_Sheet1.Cells(intRow, 2).Text
                    Case "Prepared"
                        sprRegister_Sheet1.Rows(intRow).BackColor = Color.White
                    Case "Issued"
                        sprRegister_Sheet1.Rows(intRow).BackColor = Color.PaleGreen
                    Case Else
                        sprRegister_Sheet1.Cells(intRow, 2).Text = "Prepared"
                        sprRegister_Sheet1.Rows(intRow).BackColor = Color.White
                End Select
                sprRegister_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(dR.Item("PeriodFrom")) = True, "", dR.Item("PeriodFrom"))
                sprRegister_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(dR.Item("PeriodTo")) = True, "", dR.Item("PeriodTo"))
                sprRegister_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(dR.Item("DeducteeName")) = True, "", dR.Item("DeducteeName"))
                sprRegister_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(dR.Item("DeducteePAN")) = True, "", dR.Item("DeducteePAN"))
                '************************
                'Part B Data
                '************************
                strSQL = "Select TotalIncome,BalanceTaxPayable,TotalTDS From TDS_TRACES_Form_16_PartB Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertificateNo & "'"
                ' Only the first Part B row is used. If none exists, columns 7 and 8 stay blank.
                ' Each reader is closed before the next query runs.
                DataGateway.CheckDatabaseConnection()
                If blnIsMySql = False Then
                Dim dRB As SqlDataReader
                dRB = GetReader(strSQL)
                If dRB.Read = True Then
                  sprRegister_Sheet1.Cells(intRow, 7).Text = IIf(IsDBNull(dRB.Item("TotalIncome")) = True, "", dRB.Item("TotalIncome"))
                  sprRegister_Sheet1.Cells(intRow, 8).Text = IIf(IsDBNull(dRB.Item("BalanceTaxPayable")) = True, "", dRB.Item("BalanceTaxPayable"))
                End If
                dRB.Close()
                Else
            End If
                ' Both TDS columns come from the certificate row itself, not from Part B.
                sprRegister_Sheet1.Cells(intRow, 9).Text = IIf(IsDBNull(dR.Item("TotalTDSDeducted")) = True, "", dR.Item("TotalTDSDeducted"))
                sprRegister_Sheet1.Cells(intRow, 10).Text = IIf(IsDBNull(dR.Item("TotalTDSDeposited")) = True, "", dR.Item("TotalTDSDeposited"))
                '***********************************
                '  Count Annexure I Records
                '***********************************
                strSQL = "Select CertificateNo,Count(*) as AnnexureIRecords From TDS_TRACES_AnnexureI_BIN_Details_16 " & _
                " Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertificateNo & "'" & _
                " Group By CertificateNo"
                DataGateway.CheckDatabaseConnection()
                If blnIsMySql = False Then
                    Dim dRAI As SqlDataReader
                    dRAI = GetReader(strSQL)
                    ' Because of the Group By, a certificate with no annexure rows returns no row
                    ' at all, and the cell stays blank rather than showing "0".
                    If dRAI.Read = True Then
                        sprRegister_Sheet1.Cells(intRow, 11).Text = IIf(IsDBNull(dRAI.Item("AnnexureIRecords")) = True, "0", dRAI.Item("AnnexureIRecords"))
                    End If
                    dRAI.Close()
                Else
                End If
                '******************************
                '  Count Annexure II Records
                '******************************
                strSQL = "Select CertificateNo,Count(*) as AnnexureIIRecords From TDS_TRACES_AnnexureII_TDS_Details_16 " & _
                    " Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And FormType ='" & strFormType & "' And CertificateNo='" & strCertificateNo & "'" & _
                    " Group By CertificateNo"
                DataGateway.CheckDatabaseConnection()
                If blnIsMySql = False Then
                    Dim dRAII As SqlDataReader
                    dRAII = GetReader(strSQL)
                    If dRAII.Read = True Then
                        sprRegister_Sheet1.Cells(intRow, 12).Text = IIf(IsDBNull(dRAII.Item("AnnexureIIRecords")) = True, "0", dRAII.Item("AnnexureIIRecords"))
                    End If
                    dRAII.Close()
                Else
                End If

            Next intRow
        End With
' Both the normal path and the error path restore the default cursor here.
NormalExit:
        Me.Cursor = Cursors.Default
        Exit Sub
err_Handler:
        MsgBox("frmForm130_16 - LoadRegister :" & vbCrLf & Err.Description)
        Resume NormalExit
    End Sub
#End Region
   ''' <summary>
   ''' Prepares the form on load. It sets F2 editing in the grids, copies the backgrounds from
   ''' frmAssesseeIndex, and takes the year from the index's FY combo. It then checks the nine Form
   ''' 16 tables, resets the form, loads the print margins, and shows or hides the certificate types
   ''' by license flag.
   ''' </summary>
   Private Sub frmForm130_16_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo err_Handler

        Dim intLeft As Short
        Dim intTop As Short

        'Rem *** Changes for MDI ***
        blnMarginChange = False

        MdiParent = MDIParent1
        BackColor = frmAssesseeIndex.BackColor

        Dim db As FarPoint.Win.Spread.InputMap = New FarPoint.Win.Spread.InputMap

        ' In each of the four grids, F2 starts editing the current cell while that grid has focus.
        db = sprDeduction.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        db.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        db = sprAnnexureI.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        db.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        db = sprAnnexureII.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        db.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        db = sprSection10.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        db.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' The tab control's width follows the MDI parent's width, minus 30, but only at load time.
        tab16.Width = MDIParent1.Width - 30

        'Change Form Background
        BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        frBulkExport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        frBulkExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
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
        tab16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        ' txtAY becomes the year key for every query on this form. All of them take its first four
        ' characters.
        txtAY.Text = frmAssesseeIndex.cboFY.Text
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' All nine table checks run on every load, before any of the calls below that work with
        ' the form's data.
        CheckTableTDS_TRACES_AnnexureI_BIN_Details_16()
        CheckTableTDS_TRACES_AnnexureII_TDS_Details_16()
        CheckTableTDS_TRACES_Certificate_File_Traler_16()
        CheckTableTDS_TRACES_Certificate_FileHeader_16()
        CheckTableTDS_TRACES_Certificate_Info_16()
        CheckTableTDS_TRACES_Form_16_PartB()
        CheckTableTDS_TRACES_Form16_ChapVIA_Details()
        CheckTableTDS_TRACES_Form16_Deduction10_Details()
        CheckTableTDS_TRACES_Form16_Payment_Summary()
        ' The click handler is called directly, reusing the load's sender and e.
        btnAutoFillReceiptNo_Click(sender, e)
        ResetForm(False)
        ' intLeft and intTop start at 0 and are passed to GetMargin under the key
        ' "Form16NewFY1819". Whatever values they then hold are shown in txtLeft and txtTop.
        GetMargin("Form16NewFY1819", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        txtCertificateNo.Text = ""
        '******************
        'License for Form 16
        '************************
        ' ETDS-Standard :  Form 16 are not activated so that following objects are set to ivisible=false
        'ETDS-Professional : 
        '   Default = rad24Q is checked
        '   Only 24 Q and Manual
        '   Visible = false for radComputation
        'ETDS-Corporate
        '   Default = radComputation is checked
        '   All Types of certificates
        '********************
        If (blnETDSStandard = True) Then
            ' ETDS-Standard
            radManual.Checked = True
            ' The Standard license allows only Manual certificates, so the other types and the
            ' quarter controls are hidden. If none of the three license flags is set, the controls
            ' keep their designer state.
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
        ElseIf (blnETDSProfessional = True) Then
            ' ETDS-Professional
            rad24Q.Checked = True
            ' The Professional and Corporate licenses both show the four quarter labels and
            ' combos. They differ only in which type is checked by default.
            lblQ1.Visible = True
            lblQ2.Visible = True
            lblQ3.Visible = True
            lblQ4.Visible = True
            cboQ1.Visible = True
            cboQ2.Visible = True
            cboQ3.Visible = True
            cboQ4.Visible = True

        ElseIf (blnETDSCorporate = True) Then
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
        ''=============================
        ' Allow Form 16 Computation only for Corporate
        ' as there is no corresponding ITR 
        '================================
        If blnETDSCorporate = True Then
            ' This runs after the license block and decides radComputation's visibility on its
            ' own: it is shown only when blnETDSCorporate is set.
            radComputation.Visible = True
        Else
            radComputation.Visible = False
        End If

        ' The assessee name is appended to whatever the title already holds.
        Text = Text & "- " & strAssesseeName
NormalExit:
        ' blnMarginChange is cleared at the start and again on both exits.
        blnMarginChange = False
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm130_16  : frmForm130_16_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume NormalExit
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes the certificate named in txtCertificateNo for the current
    ''' assessee, year and form type from seven tables, then reloads the combo. Each delete is a
    ''' separate statement, so an error partway through leaves the earlier deletes in place.
    ''' </summary>
    Private Sub btnDeleteSelected_Click(sender As Object, e As EventArgs) Handles btnDeleteSelected.Click
        On Error GoTo err_Handler
        Dim strSQL As String = ""
        Dim strFormType As String = ""
        ' The certificate number comes from the text box, not from the combo. A blank box matches
        ' only rows whose CertificateNo is empty.
        Dim strCertificateNo As String = Replace(txtCertificateNo.Text, "'", "''")
        Dim strAY As String = Replace(VB.Left(txtAY.Text, 4), "'", "''")
        '********************************************
        ' 20170917
        ' 1. Use Certificate No instead of Receipt NO which is used in 58 A form
        ' Reason Receipt no may not be unique in case of form 16
        '********************************************
        If radManual.Checked = True Then
            ' This uses the same radio-to-FormType mapping as the list and the register. It must
            ' match, or the deletes find no rows.
            strFormType = "16New-Manual"
        Else
            If rad24Q.Checked = True Then
                strFormType = "16New-24Q"
            Else
                If radComputation.Checked = True Then
                    strFormType = "16New-Corporate"
                End If
            End If
        End If
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            'ANX001 ------------------------------------------------------------------
            strSQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            'ANX002 ----------------------------------------------------------------
            strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            '-----------------------------------------------------------------------
            'CERT INFO
            strSQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            '-----------------------------------------------------------------------
            ' FORM 16 PART B
            strSQL = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            '--------------------------------
            ' Chapter VI A
            strSQL = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            '---------------------------------
            '  Other Deduction (Sec 10)
            strSQL = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            '---------------------------------
            'Payment Summary
            strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAY & "' And CertificateNo='" & strCertificateNo & "' And FormType='" & strFormType & "'"
            DataGateway.CheckDatabaseConnection()
            RunSql(strSQL)
            MsgBox("Certificate Deleted Successfully")
            ' Only the combo is reloaded here. The register grid keeps its rows until LoadRegister
            ' runs again.
            LoadSavedList()
        End If
NormalExit:
        Exit Sub
err_Handler:
        MsgBox("Error at frmForm130_16 : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume NormalExit
    End Sub
End Class
