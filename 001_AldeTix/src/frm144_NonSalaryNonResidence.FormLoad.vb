' Prepares the form for entering a quarterly 27Q deduction return. On load it sets up the date
' cells in the entry and challan grids, sizes the panels to the MDI parent and applies the shared
' theme image. It then fills the combos and loads the deductee master, deductor, bank, challan and
' transaction data. blnFormLoad is True during the first part of loading and is cleared before the
' deductor, bank, challan and transaction loads run. Function keys F1 to F12 pressed without Ctrl
' or Alt go to the matching button handlers. LoadBranchCombo reads distinct branches from SQL
' Server or MySQL, depending on blnIsMySql.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports RestSharp
Imports FarPoint.Win.Spread
Imports AldeTix.GalreRen_TDS

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub frm144_NonSalaryNonResidence_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only plain or Shift-modified function keys are forwarded, and any Ctrl or Alt
        ' combination is ignored; the click handlers receive this key event's sender and
        ' arguments.
        If e.Control = False And e.Alt = False Then
            Select Case e.KeyCode
                Case Keys.F1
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

    Private Sub frm144_NonSalaryNonResidence_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor

        Dim objDTCol As New FarPoint.Win.Spread.CellType.DateTimeCellType
        objDTCol.DateTimeFormat = CType(5, CellType.DateTimeFormat)
        objDTCol.CalendarDayFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        objDTCol.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        objDTCol.DateTimeFormat = CType(5, CellType.DateTimeFormat)
        objDTCol.EditorValue = CType(2, CellType.DateTimeEditorValue)
        objDTCol.TimeDefault = Date.Today
        ' The date cells display and parse dates as day/month/year.
        objDTCol.UserDefinedFormat = "dd/MM/yyyy"

        ' The default date is chosen from the current month: January goes back 3 months, February
        ' back 4, April, June, September and November back 1, December back 2, and any other month
        ' keeps today. For example, 20 February 2024 gives 20 October 2023, and 10 June gives 10
        ' May.
        Select Case Date.Now.Month
            Case 1
                objDTCol.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                objDTCol.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                objDTCol.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                objDTCol.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                objDTCol.DateDefault = Date.Now
        End Select

        ' One DateTimeCellType instance is shared by two entry cells and three challan cells in
        ' row 0, so all five get the same format and default date.
        sprEntry_Sheet1.Cells(0, 1).CellType = objDTCol
        sprEntry_Sheet1.Cells(1, 1).CellType = objDTCol
        sprChallan_Sheet1.Cells(0, 14).CellType = objDTCol
        sprChallan_Sheet1.Cells(0, 25).CellType = objDTCol
        sprChallan_Sheet1.Cells(0, 27).CellType = objDTCol

        ' Widths follow the MDI parent, so the form must be shown as an MDI child, or MdiParent is
        ' Nothing and this line throws. A parent 1200 pixels wide gives panels of 1170 and grids
        ' of 1140; sprChallan uses Panel3's width, which equals Panel4's.
        Panel2.Width = Me.MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30
        Panel3.Width = Me.MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30
        Panel4.Width = Me.MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' Unless theming is turned off, the image from frmAssesseeIndex.btnImage is stretched over
        ' the form and Panel1 and set as the background of each listed button.
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch

            btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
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

        lblDeductorName.Text = strAssesseeName.ToUpper
        PopulateNatureOfPaymentist(False)

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The financial year text is copied from the index form, and strTaxYear swaps hyphens for
        ' underscores, so "2023-24" becomes "2023_24".
        strTaxYear = lblFY.Text.Replace("-", "_")

        LoadBranchCombo()
        cboQuarter.Text = "Q1"
        ' The period starts as Q1, built from the first four characters of the year, so "2023-24"
        ' gives 01/04/2023 to 30/06/2023.
        mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

        ' Setting SelectedIndex to 0 throws if a combo is empty; cboBranch always has "All" at
        ' index 0 from LoadBranchCombo.
        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0

        LoadDeducteeMaster()


        FillFromMaster()
        blnFormLoad = False

        ' The PAN validation checkbox starts with the value of blnAlwaysDoPANVerification.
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
        ' The assessee name is appended to the caption each time the form loads.
        Me.Text = Me.Text & "- " & strAssesseeName
        Me.blnFormLoad = False
    End Sub


    Private Sub LoadBranchCombo()
        ' "All" is added first, so it is always at index 0, ahead of the branches read from the
        ' database.
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        Dim strSQL As String = ""

        ' Val followed by CLng turns the label text into a number, so "12abc" becomes 12 and text
        ' that is not a number becomes 0. Only rows for form 27Q are read.
        strSQL = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='27Q'"
        ' The connection is checked before either reader is opened.
        Call DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            Dim drBank As SqlDataReader

            drBank = Connect.GetReader(strSQL)
            While drBank.Read
                ' Branches that are NULL are treated as empty text, and empty branches are
                ' skipped, so the combo never holds blank entries.
                If IIf(IsDBNull(drBank.Item("Branch")) = True, "", drBank.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(drBank.Item("Branch")) = True, "", drBank.Item("Branch")))
                End If
            End While
            ' The reader is closed after the loop, before any other query uses the connection.
            drBank.Close()
        Else
            Dim drBank As MySqlDataReader

            ' This MySQL branch has the same logic as the SQL Server branch above it.
            drBank = Connect.GetReaderMysql(strSQL)
            While drBank.Read
                If IIf(IsDBNull(drBank.Item("Branch")) = True, "", drBank.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(drBank.Item("Branch")) = True, "", drBank.Item("Branch")))
                End If
            End While
            drBank.Close()

        End If
    End Sub

End Class
