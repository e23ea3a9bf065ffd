' Builds and runs the form for Form 27EQ entries: F1 to F12 keys trigger the matching buttons, and
' the Load handler sets up the form and fills it in a fixed order. Loading sets up date cells,
' widths and theme images, then fills combos, masters, deductor, challan and transaction data.
' blnFormLoad is True while the combos and masters are filled and is cleared before the deductor,
' challan and transaction loads. LoadBranchCombo reads the distinct branches from SQL Server or
' MySQL, depending on blnIsMySql.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub frmNonSalaryTCS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Ctrl and Alt block the shortcuts, so Shift plus a function key still fires the
        ' button.
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F1
                    ' The KeyEventArgs is passed on as the click handler's EventArgs.
                    btnF1_Click(sender, e)
                Case Keys.F2
                    btnF2_Click(sender, e)
                Case Keys.F3
                    btnF3_Click(sender, e)
                Case Keys.F4
                    btnF4_Click(sender, e)
                Case Keys.F5
                    btnF5_Click(sender, e)
                Case Keys.F6
                    btnF6_Click(sender, e)
                Case Keys.F7
                    btnF7_Click(sender, e)
                Case Keys.F8
                    btnF8_Click(sender, e)
                Case Keys.F9
                    btnF9_Click(sender, e)
                Case Keys.F10
                    btnF10_Click(sender, e)
                Case Keys.F11
                    btnF11_Click(sender, e)
                Case Keys.F12
                    btnF12_Click(sender, e)
            End Select
        End If
    End Sub

    Private Sub frmNonSalaryTCS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to L1, which reports it and resumes at L0, skipping every step still
        ' left.
        On Error GoTo L1
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor
        ' One DateTimeCellType instance is shared by the two entry cells and three challan cells
        ' set below.
        Dim dCell As New DateTimeCellType
        dCell.DateTimeFormat = DateTimeFormat.UserDefined
        dCell.CalendarDayFont = New Font("Microsoft Sans Serif", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dCell.CalendarSurroundingDaysColor = SystemColors.GrayText
        dCell.DateTimeFormat = DateTimeFormat.UserDefined
        dCell.EditorValue = DateTimeEditorValue.[Date]
        dCell.TimeDefault = Date.Today
        dCell.UserDefinedFormat = "dd/MM/yyyy"

        ' The default calendar date depends on the current month. For example, on 15 January
        ' AddMonths(-3) gives 15 October of the previous year. In months 3, 5, 7, 8 and 10 today's
        ' date is kept.
        Select Case System.DateTime.Now.Month
            Case 1
                dCell.DateDefault = System.DateTime.Now.AddMonths(-3)
            Case 2
                dCell.DateDefault = System.DateTime.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                dCell.DateDefault = System.DateTime.Now.AddMonths(-1)
            Case 12
                dCell.DateDefault = System.DateTime.Now.AddMonths(-2)
            Case Else
                dCell.DateDefault = System.DateTime.Now
        End Select

        sprEntry_Sheet1.Cells(0, 1).CellType = dCell
        sprEntry_Sheet1.Cells(1, 1).CellType = dCell
        sprChallan_Sheet1.Cells(0, 14).CellType = dCell
        sprChallan_Sheet1.Cells(0, 25).CellType = dCell
        sprChallan_Sheet1.Cells(0, 27).CellType = dCell

        ' Me.MdiParent is read directly, so opening this form without an MDI parent raises an
        ' error that goes to L1.
        Panel3.Width = Me.MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30

        Panel2.Width = Me.MdiParent.Width - 30
        sprEntry.Width = Panel2.Width

        Panel4.Width = Me.MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' Theme images are copied from frmAssesseeIndex's btnImage only when blnNoTheme is False.
        ' The deductor name label is also set only inside this branch.
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch
            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch

            btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            lblDeductorName.Text = strAssesseeName.ToUpper
        End If

        Call PopulateNatureOfPaymentist(False)
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        LoadBranchCombo()

        cboQuarter.Text = "Q1"
        cboQuarter.Text = "Q1"
        ' The year is the first four characters of the FY label. For example, "2018-2019" gives
        ' "01/04/2018" to "30/06/2018".
        mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        cboReturnType.SelectedIndex = 0
        ' Index 0 exists because LoadBranchCombo always adds "All" first, even when the query
        ' returns no rows.
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0

        LoadDeducteeMaster()
        FillFromMaster()
        FillReason()

        ' Cleared here, before the deductor, challan and transaction loads that follow.
        blnFormLoad = False

        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        LoadDeductorInfo()

        CheckChallanBankMasterTable()
        FillBankCombo()

        LoadChallanDetails()

        LoadAllTransaction(False)

        ' This is a plain string comparison, which orders correctly only because labels share the
        ' four-digit "yyyy-yyyy" form. For example, "2019-2020" gets "Health & Edu. Cess" and
        ' "2017-2018" gets "Edu. Cess".
        If lblFY.Text >= "2018-2019" Then
            sprEntry_Sheet1.Cells(5, 2).Text = "   Health & Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
        Else
            sprEntry_Sheet1.Cells(5, 2).Text = "   Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Edu. Cess"
        End If

        Me.Text = Me.Text & "- " & strAssesseeName

' Both the normal path and the error path end here, so blnFormLoad is never left True.
L0:
        blnFormLoad = False
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : frmNonSalaryTCS_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rebuilds cboBranch from scratch as "All" plus each distinct non-empty branch saved for this
    ''' assessee under form 27EQ.
    ''' </summary>
    Private Sub LoadBranchCombo()
        On Error GoTo L1
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        Dim strSQLQuery As String = ""
        ' Val turns non-numeric label text into 0, so the query then filters on AssesseeNo=0.
        strSQLQuery = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='27EQ'"
        ' The connection is checked before either branch obtains a reader from Connect.
        Call CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim SQLReader As SqlClient.SqlDataReader = Connect.GetReader(strSQLQuery)
            Do While SQLReader.Read()
                ' Null branches become "" through IIf and are skipped, as are empty strings, so
                ' only real names reach the combo.
                If IIf(IsDBNull(SQLReader.Item("Branch")) = True, "", SQLReader.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(SQLReader.Item("Branch")) = True, "", SQLReader.Item("Branch")))
                End If
            Loop
            SQLReader.Close()
        Else

            ' The MySQL path repeats the same filtering with the MySQL reader type.
            Dim SQLReader As MySql.Data.MySqlClient.MySqlDataReader = Connect.GetReaderMysql(strSQLQuery)
            Do While SQLReader.Read()
                If IIf(IsDBNull(SQLReader.Item("Branch")) = True, "", SQLReader.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(SQLReader.Item("Branch")) = True, "", SQLReader.Item("Branch")))
                End If
            Loop
            SQLReader.Close()
        End If

L0:
        Exit Sub
L1:
        ' The message names the method. Resume L0 then exits, keeping whatever items were added
        ' before the error.
        MsgBox("Error at frmNonSalaryTCS : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
