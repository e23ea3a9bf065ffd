' Sets up the TDS entry form when it opens: it formats the entry and challan grids and reads the
' assessee, year and branch context from the index form. It then runs a fixed sequence of loaders
' against SQL Server or MySQL, chosen by blnIsMySql. DeleteBlankRows clears empty transaction rows
' and normalises section codes before LoadAllTransaction reads them. LoadBranchCombo must fill
' cboBranch before LoadDeducteeMaster reads it, because the branch choice decides the deductee
' filter. Each routine traps its own errors, shows a message box and returns early, so a failure
' skips only the rest of that routine.
#Region " Imports "

Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Xml.XPath
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Runtime.Serialization
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Support.UI
Imports System.Xml.Serialization

#End Region

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Sub frmNonSalaryTDS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error jumps to L1, which shows a message and resumes at L0, so every step after the
        ' failing one is skipped for this load.
        On Error GoTo L1

        ' The flag stays set during setup. It is cleared after the combo and master setup, and
        ' again on the exit path, so it never stays True after a failure.
        blnFormLoad = True

        Me.BackColor = frmAssesseeIndex.BackColor

        Dim pDateCellType As DateTimeCellType

        pDateCellType = New DateTimeCellType
        pDateCellType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined

        pDateCellType.CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        pDateCellType.CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
        pDateCellType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
        pDateCellType.EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.String

        ' One date cell type is shared by two entry cells and three challan cells, so all five use
        ' the same format and default date.
        pDateCellType.TimeDefault = DateTime.Today
        pDateCellType.UserDefinedFormat = "dd/MM/yyyy"

        ' Default date by current month: January 15 goes back 3 months to October 15 of the
        ' previous year; February goes back 4 months to October; December goes back 2 months to
        ' October. April, June, September and November go back one month (June becomes May). All
        ' other months keep today.
        Select Case Date.Now.Month

            Case 1
                pDateCellType.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                pDateCellType.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                pDateCellType.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                pDateCellType.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                pDateCellType.DateDefault = Date.Now

        End Select

        sprEntry_Sheet1.Cells(0, 1).CellType = pDateCellType
        sprEntry_Sheet1.Cells(1, 1).CellType = pDateCellType

        sprChallan_Sheet1.Cells(0, 14).CellType = pDateCellType
        sprChallan_Sheet1.Cells(0, 25).CellType = pDateCellType
        sprChallan_Sheet1.Cells(0, 27).CellType = pDateCellType

        ' This is a plain string comparison, which orders correctly for labels of the same
        ' "yyyy-yyyy" shape. Before 2023-2024, entry rows 4 to 6 of column 9 are locked and shown
        ' transparent; otherwise they are editable and white. It reads lblFY as it stands here,
        ' before lblFY is set from the index form further down.
        If lblFY.Text < "2023-2024" Then
            sprEntry_Sheet1.Cells(4, 9).Locked = True
            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(5, 9).Locked = True
            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(6, 9).Locked = True
            sprEntry_Sheet1.Cells(6, 9).BackColor = Color.Transparent
        Else
            sprEntry_Sheet1.Cells(4, 9).Locked = False
            sprEntry_Sheet1.Cells(4, 9).BackColor = Color.White
            sprEntry_Sheet1.Cells(5, 9).Locked = False
            sprEntry_Sheet1.Cells(5, 9).BackColor = Color.White
            sprEntry_Sheet1.Cells(6, 9).Locked = False
            sprEntry_Sheet1.Cells(6, 9).BackColor = Color.White
        End If

        ' Panels are sized from the MDI parent's width, and both grids are sized from Panel3, so
        ' the grids end up the same width.
        Panel3.Width = MdiParent.Width - 30
        Panel2.Width = MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30

        Panel4.Width = MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' The themed background is copied from the index form's button image only when themes are
        ' enabled.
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

            btnAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelAddToMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnViewData.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        End If


        lblDeductorName.Text = strAssesseeName.ToUpper
        FillSecMaster()

        PopulateNatureOfPaymentist(False)

        ' The financial year comes from the index form's year combo. The period defaults and the
        ' year-specific table names built later depend on it.
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        LoadBranchCombo()

        cboQuarter.Text = "Q1"
        ' The first four characters of the year label give the Q1 range: "2024-2025" yields
        ' 01/04/2024 to 30/06/2024.
        mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left((lblFY.Text), 4)
        mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left((lblFY.Text), 4)

        cboReturnType.SelectedIndex = 0

        ' Index 0 is the "All" entry that LoadBranchCombo always adds first, so LoadDeducteeMaster
        ' runs without a branch filter.
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0

        LoadDeducteeMaster()

        FillFromMaster()

        UpdateTDSReturnSectionCode()

        blnFormLoad = False


        ' The PAN validation checkbox simply mirrors the global setting on each load.
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False

        End If

        LoadDeductorInfo()

        CheckChallanBankMasterTable()

        FillBankCombo()


        LoadChallanDetails()

        ' This runs after the challans load and before the transactions load, so the transaction
        ' grid sees rows already cleaned and re-coded.
        DeleteBlankRows()

        LoadAllTransaction(False)


        ' From 2018-2019 onward, both the entry row label and the challan column 6 header say
        ' "Health & Edu. Cess"; earlier years keep "Edu. Cess".
        If lblFY.Text >= "2018-2019" Then
            sprEntry_Sheet1.Cells(5, 2).Text = "   Health & Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
        Else
            sprEntry_Sheet1.Cells(5, 2).Text = "   Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Edu. Cess"
        End If

        ' The assessee name is appended to the existing caption rather than replacing it.
        Me.Text = Me.Text & "- " & strAssesseeName

L0:
        blnFormLoad = False
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTDS : frmNonSalaryTDS_Load " + vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub DeleteBlankRows()

        On Error GoTo L1

        Dim strSQL As String
        Dim strTableNonSalaryTransDetail As String

        ' The transaction table is named per financial year, for example
        ' TDS_NonSalaryTDSTransaction_2024-2025. It is quoted with brackets for SQL Server and
        ' backticks for MySQL because the name contains a hyphen.
        If blnIsMySql = False Then
            strTableNonSalaryTransDetail = "[TDS_NonSalaryTDSTransaction_" & (lblFY.Text) & "]"
        Else
            strTableNonSalaryTransDetail = "`TDS_NonSalaryTDSTransaction_" & (lblFY.Text) & "`"
        End If

        ' Only rows of this assessee where both the deductee name and the PAN are null or empty
        ' are deleted. A row with either value filled in is kept.
        If blnIsMySql = False Then
            strSQL = "Delete From " & strTableNonSalaryTransDetail & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Isnull(DeducteeName,'')='' And Isnull(PAN,'')=''"
        Else
            strSQL = "Delete From " & strTableNonSalaryTransDetail & " Where AssesseeNo=" & lblAssesseeNo.Text & " And Ifnull(DeducteeName,'')='' And Ifnull(PAN,'')=''"
        End If

        RunSql(strSQL)

        ' Each pair of statements first rewrites a shortened section code such as '94Q' to its
        ' full form '194Q', then sets NatureOfPayment for every row carrying the full code. These
        ' updates have no assessee condition, so they apply to the whole year table.
        strSQL = "update " & strTableNonSalaryTransDetail & " set TDSSection='194Q' Where TDSSection='94Q'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set NatureOfPayment='TDS on payment of certain sum for purchase of goods u/s-194Q' Where TDSSection='194Q'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set TDSSection='194N' Where TDSSection='94N'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set NatureOfPayment='Payment of certain amounts in cash i.e. TDS on cash withdrawal in excess of Rs 1 crore u/s-194N' Where TDSSection='194N'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set TDSSection='194NF' Where TDSSection='4NF'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set NatureOfPayment='Payment of certain amounts in cash to non filers u/s-194NF' Where TDSSection='194NF'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set TDSSection='194K' Where TDSSection='94K'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set NatureOfPayment='Income From Mutual Fund Units u/s-194K' Where TDSSection='194K'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set TDSSection='194O' Where TDSSection='94O'"
        RunSql(strSQL)

        strSQL = "update " & strTableNonSalaryTransDetail & " set NatureOfPayment='TDS on E commerce transations u/s-194O' Where TDSSection='194O'"
        RunSql(strSQL)

L0:
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTDS : DeleteBlankRows " + vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub LoadBranchCombo()

        On Error GoTo L1

        Dim strSQL As String

        ' "All" is always item 0, and form load relies on that by selecting index 0.
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        strSQL = ""

        ' Only branches of this assessee's 26Q deductees are listed. Distinct removes repeats, and
        ' the loop below skips null or empty branch values.
        strSQL = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='26Q'"

        CheckDatabaseConnection()

        ' The two branches differ only in the reader type, and each closes its reader after the
        ' loop.
        If blnIsMySql = False Then
            Dim readerMsg As SqlDataReader
            readerMsg = GetReader(strSQL)
            Do While readerMsg.Read
                If IIf(IsDBNull((readerMsg("Branch"))), "", (readerMsg("Branch"))) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull((readerMsg("Branch"))), "", (readerMsg("Branch"))))
                End If
            Loop
            readerMsg.Close()
        Else
            Dim readerMsg As MySql.Data.MySqlClient.MySqlDataReader
            readerMsg = GetReaderMysql(strSQL)
            Do While readerMsg.Read
                If IIf(IsDBNull((readerMsg("Branch"))), "", (readerMsg("Branch"))) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull((readerMsg("Branch"))), "", (readerMsg("Branch"))))
                End If
            Loop
            readerMsg.Close()
        End If

L0:
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTDS : LoadBranchCombo " + vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    Private Sub LoadDeducteeMaster()

        On Error GoTo L1

        Dim strSQL As String
        Dim strBranch As String

        strSQL = ""
        ' Single quotes are doubled so a branch name such as O'Neil stays a valid SQL literal.
        strBranch = Replace(cboBranch.Text, "'", "''")

        ' "All", an empty selection or "(Blank)" drops the branch condition entirely.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then

            ' With the checkbox ticked, hidden deductees are included. Otherwise a null HideFlag
            ' counts as 0, so only rows flagged non-zero are left out.
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' And Isnull(HideFlag,0)=0 Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' And Ifnull(HideFlag,0)=0 Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' And Branch='" & strBranch & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' And Branch='" & strBranch & "' And Isnull(HideFlag,0)=0  Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='26Q' And Branch='" & strBranch & "' And Ifnull(HideFlag,0)=0  Order by DeducteeName"
                End If
            End If
        End If
        ' The result stays in the form-level dtPAN table after this routine ends.
        dtPAN = GetTable(strSQL)

        Dim pObjColCategory As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim pObjColCategoryItem As FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim strDeductee(), strDeducteeID() As String
        Dim intCnt As Integer

        pObjColCategory = New FarPoint.Win.Spread.CellType.ComboBoxCellType
        pObjColCategoryItem = New FarPoint.Win.Spread.CellType.ComboBoxCellType

        pObjColCategory.Editable = False
        pObjColCategory.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        pObjColCategory.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        pObjColCategory.AutoCompleteSource = AutoCompleteSource.ListItems
        pObjColCategory.ListWidth = 300
        pObjColCategory.MaxDrop = 25

        ' The arrays are sized to the row count; with no rows, ReDim to -1 gives empty arrays and
        ' the combo gets no items.
        ReDim strDeductee(dtPAN.Rows.Count - 1)
        ReDim strDeducteeID(dtPAN.Rows.Count - 1)

        ' The names and IDs are filled by the same index, so the item at position n maps to the ID
        ' at position n.
        For intCnt = 0 To dtPAN.Rows.Count - 1
            strDeductee(intCnt) = IIf(IsDBNull(dtPAN.Rows(intCnt).Item("DeducteeName")), "", dtPAN.Rows(intCnt).Item("DeducteeName"))
            strDeducteeID(intCnt) = IIf(IsDBNull(dtPAN.Rows(intCnt).Item("ID")), "", dtPAN.Rows(intCnt).Item("ID"))
        Next

        pObjColCategory.Items = strDeductee
        pObjColCategory.ItemData = strDeducteeID
        ' With ItemData as the editor value, the cell holds the deductee ID, while the dropdown
        ' shows the name.
        pObjColCategory.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        sprEntry_Sheet1.Cells(2, 1).CellType = pObjColCategory

L0:
        Exit Sub

L1:
        MsgBox("frmNonSalaryTDS -LoadDeducteeMaster :" & Err.Description)
        Resume L0

    End Sub

End Class
