' Startup code for a data-entry form that lists records filtered by FormNo '27EQ'. The key handler
' maps F1–F12 to the matching button click handlers. The Load handler configures date cells, sizes
' the grids to the MDI parent, applies the theme image, sets the year and quarter defaults, and
' then fills the combos, deductee list, challans and transactions. Order matters: LoadBranchCombo
' must run before cboBranch.SelectedIndex = 0, and LoadDeducteeMaster reads that selection as its
' branch filter. The ComboCloseUp handler moves the entry grid's active cell along a fixed route
' and can open the save box.
Imports System.Data.SqlClient
Imports System.IO.File
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports AldeTix.Includes.CryptorEngine
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports ICSharpCode.SharpZipLib.BZip2
Imports TPITTDSTools
Imports HtmlAgilityPack
Imports GalreRenUpdate.Connect

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only when neither Ctrl nor Alt is held. The KeyEventArgs is passed as the EventArgs,
    ''' so the btnF* handlers must not depend on receiving a click-specific sender or argument type.
    ''' </summary>
    Private Sub frm143_NonSalaryTCS_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Windows.Forms.Keys.F1
                    btnF1_Click(sender, e)
                Case Windows.Forms.Keys.F2
                    btnF2_Click(sender, e)

                Case Windows.Forms.Keys.F3
                    btnF3_Click(sender, e)
                Case Windows.Forms.Keys.F4
                    btnF4_Click(sender, e)
                Case Windows.Forms.Keys.F5
                    btnF5_Click(sender, e)
                Case Windows.Forms.Keys.F6
                    btnF6_Click(sender, e)
                Case Windows.Forms.Keys.F7
                    btnF7_Click(sender, e)
                Case Windows.Forms.Keys.F8
                    btnF8_Click(sender, e)
                Case Windows.Forms.Keys.F9
                    btnF9_Click(sender, e)
                Case Windows.Forms.Keys.F10
                    btnF10_Click(sender, e)
                Case Windows.Forms.Keys.F11
                    btnF11_Click(sender, e)
                Case Windows.Forms.Keys.F12
                    btnF12_Click(sender, e)

            End Select
        End If
    End Sub


    Private Sub frm143_NonSalaryTCS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handler
        ' Set while the controls are being filled. It is cleared before the later loading steps
        ' and again at EndProc, so an error partway through does not leave it set.
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor
        ' One DateTimeCellType instance is shared by all five date cells assigned below, so any
        ' later change to f affects every one of them.
        Dim f As New FarPoint.Win.Spread.CellType.DateTimeCellType

        f.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        f.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        f.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        f.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        ' With a String editor value, the cell holds the formatted text rather than a DateTime.
        f.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String
        f.TimeDefault = Date.Today
        ' dd/MM/yyyy matches the hard-coded day/month strings used for mskPeriodFrom and
        ' mskPeriodTo below.
        f.UserDefinedFormat = "dd/MM/yyyy"

        ' Shifts the calendar's default date back by month. January goes back 3 and February goes
        ' back 4, both landing on October of the previous year. April, June, September and
        ' November go back 1, and December goes back 2 to October. Every other month keeps today.
        ' For example, 15 February defaults to 15 October of the previous year, and 30 June
        ' defaults to 30 May.
        Select Case DateTime.Now.Month
            Case 1
                f.DateDefault = DateTime.Now.AddMonths(-3)
            Case 2
                f.DateDefault = DateTime.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                f.DateDefault = DateTime.Now.AddMonths(-1)
            Case 12
                f.DateDefault = DateTime.Now.AddMonths(-2)
            Case Else
                f.DateDefault = DateTime.Now
        End Select


        ' Entry grid rows 0 and 1, column 1, get the date type. In the challan grid, row 0 gets it
        ' in columns 14, 25 and 27.
        Me.sprEntry_Sheet1.Cells.Item(0, 1).CellType = f
        Me.sprEntry_Sheet1.Cells.Item(1, 1).CellType = f

        Me.sprChallan_Sheet1.Cells.Item(0, 14).CellType = f
        Me.sprChallan_Sheet1.Cells.Item(0, 25).CellType = f
        Me.sprChallan_Sheet1.Cells.Item(0, 27).CellType = f

        ' MdiParent must be set before Load runs. If it is not, this line throws, and the handler
        ' skips every remaining step.
        Panel3.Width = MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30

        Panel2.Width = MdiParent.Width - 30
        sprEntry.Width = Panel2.Width

        Panel4.Width = MdiParent.Width - 30
        ' Uses Panel3's width. Panel3 and Panel4 were both just set to MdiParent.Width - 30, so
        ' the result is the same either way.
        sprChallan.Width = Panel3.Width - 30


        ' When theming is on, every button and the main panel copy the background image from
        ' frmAssesseeIndex.btnImage and stretch it.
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
        End If
        lblDeductorName.Text = GalreRen_TDS.strAssesseeName.ToUpper

        PopulateNatureOfPaymentist(False)


        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' Hyphens in the financial-year label become underscores. The period dates below use only
        ' the label's first four characters as the year.
        strTaxYear = lblFY.Text.Replace("-", "_")

        ' Must come before cboBranch.SelectedIndex = 0, so that index 0 is the "All" entry this
        ' method always adds first.
        LoadBranchCombo()

        cboQuarter.Text = "Q1"
        ' Q1 is preset as 1 April to 30 June of the starting year taken from lblFY.
        mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        ' Setting SelectedIndex to 0 throws on an empty combo, which would send control to
        ' Err_Handler and skip the rest of the load.
        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0


        ' Runs with cboBranch on "All", so the first deductee list is not filtered by branch.
        LoadDeducteeMaster()

        FillFromMaster()

        FillReason()

        blnFormLoad = False

        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        LoadDeductorInfo()
        ' Falls back to "INDIA" when LoadDeductorInfo leaves the branch text empty.
        If txtBranch.Text = "" Then txtBranch.Text = "INDIA"

        ' Called before FillBankCombo so the bank combo is filled only after this check has run.
        GalreRen_TDS.CheckChallanBankMasterTable()
        FillBankCombo()

        LoadChallanDetails()
        LoadAllTransaction(False)

        Me.Text = Me.Text & "- " & strAssesseeName

EndProc:
        blnFormLoad = False

        Exit Sub
Err_Handler:
        ' Any error shows its description and resumes at EndProc, so all steps after the failing
        ' one are skipped.
        MsgBox("Error at frm143_NonSalaryTCS : frm143_NonSalaryTCS_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EndProc
    End Sub

    ''' <summary>
    ''' Fills cboBranch with "All" followed by each distinct, non-empty Branch value for this
    ''' assessee under FormNo '27EQ'. Null and empty branches are left out. blnIsMySql chooses
    ''' between the SQL Server and MySQL readers.
    ''' </summary>
    Private Sub LoadBranchCombo()
        On Error GoTo Err_Handler
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")

        Dim strSql As String = ""

        ' AssesseeNo is concatenated without quotes, so lblAssesseeNo.Text must hold a number for
        ' the query to parse.
        strSql = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27EQ'"

        Call DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            Dim DBReader As SqlDataReader = Connect.GetReader(strSql)

            Do While DBReader.Read
                ' A null Branch is turned into "", so both null and empty values fail this test
                ' and are not added.
                If IIf(IsDBNull(DBReader("Branch")), "", DBReader("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(DBReader("Branch")), "", DBReader("Branch")))
                End If
            Loop

            DBReader.Close()
        Else
            Dim DBReaderMySql As MySqlDataReader = Connect.GetReaderMysql(strSql)

            Do While DBReaderMySql.Read
                If IIf(IsDBNull(DBReaderMySql("Branch")), "", DBReaderMySql("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(DBReaderMySql("Branch")), "", DBReaderMySql("Branch")))
                End If
            Loop

            DBReaderMySql.Close()
        End If

EndProc:
        Exit Sub
Err_Handler:
        MsgBox("Error at frm143_NonSalaryTCS : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume EndProc
    End Sub

    ''' <summary>
    ''' Builds the deductee query from two choices. "All", empty or "(Blank)" in cboBranch means no
    ''' branch filter; any other value filters on that branch with single quotes doubled. The
    ''' hidden-deductee checkbox includes hidden rows when checked; otherwise only rows whose
    ''' HideFlag is null or 0 are kept. The result becomes the combo list in entry cell (2,1).
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        On Error GoTo Err_Handler
        Dim strSql As String = ""

        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    ' SQL Server spells the null test Isnull, while the MySQL branch uses Ifnull.
                    ' Otherwise the two queries are the same.
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27EQ' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        End If

        ' dtPAN is a form-level field, so the loaded deductee table stays available after this
        ' method returns.
        dtPAN = Connect.GetTable(strSql)
        Dim cellType14 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        ' Users cannot type free text. They pick from the list, helped by multi-character search
        ' and suggest-append completion.
        cellType14.Editable = False
        cellType14.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cellType14.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend

        cellType14.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems


        cellType14.ListWidth = 300
        cellType14.MaxDrop = 25


        ' The arrays are sized with an upper bound of Count - 1. With no rows that bound is -1,
        ' giving empty arrays and an empty combo.
        Dim strDeducteeName((dtPAN.Rows.Count - 1)) As String
        Dim strID((dtPAN.Rows.Count - 1)) As String
        Dim intRow As Integer = 0

        For intRow = 0 To dtPAN.Rows.Count - 1
            ' The two arrays run in parallel: the name at index i pairs with the ID at index i.
            ' Null values become "".
            strDeducteeName(intRow) = IIf(IsDBNull(dtPAN.Rows(intRow).Item("DeducteeName")) = True, "", dtPAN.Rows(intRow).Item("DeducteeName"))
            strID(intRow) = IIf(IsDBNull(dtPAN.Rows(intRow).Item("ID")) = True, "", dtPAN.Rows(intRow).Item("ID"))
        Next

        cellType14.Items = strDeducteeName
        cellType14.ItemData = strID
        ' Because EditorValue is ItemData, the cell's value is the selected deductee's ID, not the
        ' displayed name.
        cellType14.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        Me.sprEntry_Sheet1.Cells.Item(2, 1).CellType = cellType14


EndProc:
        Exit Sub
Err_Handler:
        MsgBox("frm143_NonSalaryTCS -LoadDeducteeMaster :" & Err.Description)
        Resume EndProc
    End Sub

    ''' <summary>
    ''' Moves the active cell after a combo closes, unless blnShowTransaction is set. Column 1 in
    ''' rows 2 or 3 steps down one row, and column 3 in row 1 steps down one row. Column 5 in row 3
    ''' jumps straight to row 6. Column 5 in row 6 opens the save box.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        On Error GoTo Err_Handler

        If blnShowTransaction = True Then
            Exit Sub
        End If

        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 2, 3
                        ' Steps from ActiveRowIndex rather than e.Row, so it assumes the closed
                        ' combo is in the active cell.
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                End Select
            Case 3
                Select Case e.Row
                    Case 1
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                End Select
            Case 5
                Select Case e.Row
                    Case 3
                        sprEntry_Sheet1.SetActiveCell(6, 5)
                    Case 6
                        ' The save group is placed at a fixed spot (left 333, top 80, 240 by 90)
                        ' and brought in front of the grid.
                        grpSaveTransaction.Visible = True
                        grpSaveTransaction.Left = 333
                        grpSaveTransaction.Top = 80
                        grpSaveTransaction.Width = 240
                        grpSaveTransaction.Height = 90
                        grpSaveTransaction.BringToFront()

                        ' The entry grid is disabled while the save box is open, and txtSave is
                        ' cleared and given focus so input goes to the box.
                        sprEntry.Enabled = False
                        txtSave.Text = ""
                        grpSaveTransaction.Focus()
                        txtSave.Focus()

                End Select
        End Select

EndProc:
        Exit Sub
Err_Handler:
        MsgBox("frm143_NonSalaryTCS -sprEntry_ComboCloseUp :" & Err.Description)
        Resume EndProc
    End Sub


End Class
