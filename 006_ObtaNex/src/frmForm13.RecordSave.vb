' Saves Form 13 data for one assessee and assessment year into a set of database tables, and
' prints the annexure grids. The Save button runs a fixed chain of savers, each following the same
' steps: make sure its table exists, snapshot the rows for the AssesseeNo/AY pair, delete them,
' build fresh rows from the form or a spreadsheet grid, and write them back, putting the snapshot
' back if the write fails. Every saver reads the pair from lblAssesseeNo and cboAssessmentYear, so
' both must hold the intended values before saving. The table checks branch on blnIsMySql to
' choose SQL Server or MySQL DDL. The preview handlers build header and footer strings and hand
' one grid to PrintSpreadSheet.
Imports System.Data.SqlClient
Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the Annexure II header (f1) and footer (f2) and prints one of the two TCS schedule
    ''' grids. The buyer/lessee option chooses the grid, which matches how SaveForm13 records
    ''' optBuyer and optLessee.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexureII.Click
        Dim f1 As String
        Dim f2 As String
        ' The slash tokens (/n, /c, /fb1, /fb0, /fi1, /fi0, /fz) are layout codes carried inside
        ' the text passed to PrintSpreadSheet. Chr(34) wraps the 14 in double quotes because the
        ' size after /fz is written as a quoted value.
        f1 = "Name : " & txtName.Text & "/nAY : " & cboAssessmentYear.Text & "/n/fb1/cANNEXURE II/fb0/n/fi1/c[ For the purpose of tax collection at source ]/fi0/n/cParticulars of the amounts payable in respect of which the certificate is sought :/n/c/fb1/fz" & Chr(34) & "14" & Chr(34) & "SCHEDULE - "
        ' The footer prints today's date in dd/MM/yyyy rather than txtAnnexIIDate, so a reprint on
        ' another day shows that day. The runs of spaces position the full name and designation on
        ' their lines, and the trailing /n codes add blank lines below them.
        f2 = "/fb0Date  : " & Date.Today.ToString("dd/MM/yyyy") & "/r Signature of the buyer or licensee or lessee  :                                        /n/n                                                                                                                   FullName : " & txtAnnexIIFullName.Text & "/n/n/n                                                                                                                                   Designation :" & txtAnnexIIDesignation.Text & "/n/n/n/n/n/n/n/n/n/n/n"

        ' When neither option is checked, no branch runs and nothing is printed.
        If optBuyer.Checked = True Then
            PrintSpreadSheet(sprTCSScheduleI, f1, f2)
        ElseIf optLessee.Checked = True Then
            PrintSpreadSheet(sprTCSScheduleII, f1, f2)

        End If

    End Sub
    ''' <summary>
    ''' Disabling the button while the chain runs keeps a second click from starting another
    ''' delete-and-rewrite cycle on the same rows.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False

        ' SaveForm13 writes the single header row, and each later call handles one child table for
        ' the same AssesseeNo/AY pair. Each saver shown in this class traps its own errors with On
        ' Error, shows a message and resumes to its exit, so a failure in one still lets the chain
        ' go on to the next.
        SaveForm13()
        SaveForm13SprVDetails()
        SaveForm13SprVIDetails()
        SaveForm13SprVIIDetails()
        SaveForm13SprVIIIDetails()
        SaveForm13SprIXDetails()
        SaveForm13Annexure1A()
        SaveForm13IntOnSecurities()
        SaveForm13AnnexureII()
        SaveForm13OtherInterest()
        SaveForm13InsuranceCommission()
        SaveForm13Dividends()
        SaveForm13Salary()
        SaveForm13Rents()
        SaveForm13Units()
        SaveForm13Contract()
        SaveForm13IP()
        SaveForm13NotInsuranceCommission()
        SaveForm13Fees()
        SaveForm13LotteryCommission()


        ' The button comes back only after the last saver has returned.
        btnSave.Enabled = True
        ' The message appears once the chain finishes. It does not look at whether the individual
        ' savers succeeded.
        MsgBox("Data Saved Successfully")
    End Sub
    ''' <summary>
    ''' Replaces the TDS_Form13 header row for the current AssesseeNo/AY with one row built from the
    ''' form's text boxes and options.
    ''' </summary>
    Private Sub SaveForm13()
        On Error GoTo L1
        Dim iRow As Short
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        ' The table has to exist before the snapshot select and the delete below run against it.
        checkForm13Table()

        ' The assessee number passes through Val and then CStr, so a label of "12abc" becomes 12
        ' and a blank label becomes 0. Each single quote in the AY text is doubled so the value
        ' stays inside its SQL string literal.
        str = "delete From TDS_Form13 Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' The snapshot is taken before the delete by turning the same statement into a select, so
        ' both reach exactly the same rows. dtOld is what RestoreRows puts back if the rewrite
        ' fails.
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        ' blnDeleted stays False if an error strikes before this call returns. The handler at L1
        ' uses it to skip restoring when nothing was deleted.
        Dim blnDeleted As Boolean = RunSql(str)

        ' After the delete, this select normally finds no rows. It supplies the column layout for
        ' NewRow, and the same text is passed to UpdateDataSet and RestoreRows.
        strSql = "Select * From TDS_Form13 Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)
        dRow = rsNew.NewRow
        dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dRow("AY") = cboAssessmentYear.Text
        dRow("AssessingOfficer") = txtAssessingOfficer.Text
        dRow("ITOffice") = txtITOffice.Text
        dRow("Name") = txtName.Text
        dRow("Address") = txtAddress.Text
        ' When ITDeduction is not chosen, the row stores False and the form is switched to the
        ' no-deduction option, so the screen matches what was saved.
        If optITDeduction.Checked = True Then
            dRow("optITDeduction") = True
        Else
            dRow("optITDeduction") = False
            optNoITDeduction.Checked = True
        End If
        dRow("IncomeSource") = cboIncomeSource.Text
        dRow("ITRate") = txtRate.Text
        dRow("SellerName") = txtSellerName.Text
        dRow("SellerAddress") = txtSellerAddress.Text
        dRow("AssessmentYearToWhichPaymentRelate") = mskAYPayment.Text
        ' Only one nature column is filled: NatureOfGoods for a buyer and NatureOfContract for a
        ' lessee, with the other left DBNull. If neither option is checked, optBuyer, optLessee
        ' and both nature columns all stay DBNull.
        If optBuyer.Checked = True Then
            dRow("optBuyer") = True
            dRow("NatureOfGoods") = cboGoods.Text
            dRow("optLessee") = False
        ElseIf optLessee.Checked = True Then
            dRow("optLessee") = True
            dRow("NatureOfContract") = cboNatureOfContract.Text
            dRow("optBuyer") = False
        End If
        dRow("GoodsRate") = txtGoodsRate.Text
        dRow("Status") = txtStatus.Text
        dRow("RStatus") = txtResidentialStatus.Text
        dRow("PAN") = txtPAN.Text
        dRow("TAN") = txtTAN.Text
        ' The two totals go through Val into float columns. Val stops at the first character it
        ' cannot read, so "1,500" is stored as 1 and an empty box as 0. TaxToBePaid just below is
        ' stored as text instead.
        dRow("TotalIncome") = Val(txtTotalIncome.Text)
        dRow("TotalTax") = Val(txtTotalTax.Text)
        dRow("TaxToBePaid") = txtTaxToBePaid.Text
        dRow("ExemptIncomeDetails") = txtExemptIncomeDetails.Text
        ' Date fields are copied as their typed text into nvarchar(20) columns with no conversion,
        ' so whatever mask format the box shows is what the table holds.
        dRow("AdvanceTaxDate") = mskAdvanceTaxDate.Text
        dRow("TCSDate") = mskTCSDate.Text
        dRow("TDSDate") = mskTDSDate.Text
        dRow("VerificationTrustee") = txtVerificationTrustee.Text
        dRow("VerificationTrust") = txtVerificationTrust.Text
        dRow("Place") = txtplace.Text
        dRow("Date") = txtDate.Text
        dRow("Address1") = txtAddress1.Text
        dRow("Address2") = txtAddress2.Text
        dRow("AnnexIDate") = mskAnn1Date.Text
        dRow("AnnexIPlace") = txtAnn1Place.Text
        dRow("AnnexIAddr1") = txtAnnIAddI.Text
        dRow("AnnexIAddr2") = txtAnnIAddII.Text
        dRow("AnnexIIDate") = txtAnnexIIDate.Text
        dRow("AnnexIIFullName") = txtAnnexIIFullName.Text
        dRow("AnnexIIDesignation") = txtAnnexIIDesignation.Text
        ' Exactly one row is added, so after a successful write the pair has a single header row.
        rsNew.Rows.Add(dRow)

        ' A False return from UpdateDataSet restores the rows captured before the delete.
        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)


L0:
        Exit Sub
L1:
        ' The message names the method and the error text. The restore runs only when the delete
        ' had already succeeded, and Resume L0 then leaves through the normal exit, so
        ' btnSave_Click carries on with the next saver.
        MsgBox("Error at frmForm13 : SaveForm13 " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub
    ''' <summary>
    ''' Makes sure TDS_Form13 exists, creating it with the columns SaveForm13 fills. blnIsMySql
    ''' chooses between the SQL Server and MySQL statements.
    ''' </summary>
    Private Sub checkForm13Table()
        On Error GoTo L1
        Dim strSql As String
        Dim rsTemp As SqlDataReader
        Dim strTableName As String

        strTableName = "TDS_Form13"
        ' The SQL Server path tests sys.Tables by name before creating, and returns early when the
        ' name is found.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            ' Any row means the table is already there. Its columns are not compared, so an
            ' existing table with fewer columns is left as it is.
            If rsTemp.HasRows = True Then
                rsTemp.Close()
                Exit Sub
            End If
            rsTemp.Close()
            ' The column names must match the dRow keys used in SaveForm13 exactly. AY is limited
            ' to 9 characters in this table. No key or index is declared, so one row per pair
            ' rests on the delete-then-insert in SaveForm13.
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                            "[AssesseeNo] [bigint] NOT NULL," & _
                                            "[AY] [nvarchar](9) NULL," & _
                                            "[AssessingOfficer] [nvarchar](max) NULL," & _
                                            "[ITOffice] [nvarchar](max) NULL," & _
                                            "[Name] [nvarchar](max) NULL," & _
                                            "[Address] [nvarchar](max) NULL," & _
                                            "[optITDeduction] [bit] NULL," & _
                                            "[IncomeSource] [nvarchar](max) NULL," & _
                                            "[ITRate] [nvarchar](max) NULL," & _
                                            "[SellerName] [nvarchar](max) NULL," & _
                                            "[SellerAddress] [nvarchar](max) NULL," & _
                                            "[optBuyer] [bit] NULL," & _
                                            "[NatureOfGoods] [nvarchar](max) NULL," & _
                                            "[optLessee] [bit] NULL," & _
                                            "[NatureOfContract] [nvarchar](max) NULL," & _
                                            "[GoodsRate] [nvarchar](max) NULL," & _
                                            "[Status] [nvarchar](max) NULL," & _
                                            "[RStatus] [nvarchar](max) NULL," & _
                                            "[PAN] [nvarchar](50) NULL," & _
                                            "[TAN] [nvarchar](50) NULL," & _
                                            "[AssessmentYearToWhichPaymentRelate] [nvarchar](50) NULL," & _
                                            "[TotalIncome] [float] NULL," & _
                                            "[TotalTax] [float] NULL," & _
                                            "[TaxToBePaid] [nvarchar](max) NULL," & _
                                            "[ExemptIncomeDetails] [nvarchar](max) NULL," & _
                                            "[AdvanceTaxDate] [nvarchar](20) NULL," & _
                                            "[TCSDate] [nvarchar](20) NULL," & _
                                            "[TDSDate] [nvarchar](20) NULL," & _
                                            "[VerificationTrustee] [nvarchar](150) NULL," & _
                                            "[VerificationTrust] [nvarchar](max) NULL," & _
                                            "[Place] [nvarchar](max) NULL," & _
                                            "[Date] [nvarchar](20) NULL," & _
                                            "[Address1] [nvarchar](max) NULL," & _
                                            "[Address2] [nvarchar](max) NULL," & _
                                            "[AnnexIDate] [nvarchar](20) NULL," & _
                                            "[AnnexIPlace] [nvarchar](max) NULL," & _
                                            "[AnnexIAddr1] [nvarchar](max) NULL," & _
                                            "[AnnexIAddr2] [nvarchar](max) NULL," & _
                                            "[AnnexIIDate] [nvarchar](20) NULL," & _
                                            "[AnnexIIFullName] [nvarchar](max) NULL," & _
                                            "[AnnexIIDesignation] [nvarchar](max) NULL" & _
                                            ") ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        Else
            ' The MySQL statement declares the same columns, using nvarchar(500) where SQL Server
            ' uses nvarchar(max) and Double where it uses float. IF NOT EXISTS makes the statement
            ' do nothing when the table is present.
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                                            "AssesseeNo bigint NOT NULL," & _
                                            "AY nvarchar(9) NULL," & _
                                            "AssessingOfficer nvarchar(500) NULL," & _
                                            "ITOffice nvarchar(500) NULL," & _
                                            "Name nvarchar(500) NULL," & _
                                            "Address nvarchar(500) NULL," & _
                                            "optITDeduction bit NULL," & _
                                            "IncomeSource nvarchar(500) NULL," & _
                                            "ITRate nvarchar(500) NULL," & _
                                            "SellerName nvarchar(500) NULL," & _
                                            "SellerAddress nvarchar(500) NULL," & _
                                            "optBuyer bit NULL," & _
                                            "NatureOfGoods nvarchar(500) NULL," & _
                                            "optLessee bit NULL," & _
                                            "NatureOfContract nvarchar(500) NULL," & _
                                            "GoodsRate nvarchar(500) NULL," & _
                                            "Status nvarchar(500) NULL," & _
                                            "RStatus nvarchar(500) NULL," & _
                                            "PAN nvarchar(50) NULL," & _
                                            "TAN nvarchar(50) NULL," & _
                                            "AssessmentYearToWhichPaymentRelate nvarchar(50) NULL," & _
                                            "TotalIncome Double NULL," & _
                                            "TotalTax Double NULL," & _
                                            "TaxToBePaid nvarchar(500) NULL," & _
                                            "ExemptIncomeDetails nvarchar(500) NULL," & _
                                            "AdvanceTaxDate nvarchar(20) NULL," & _
                                            "TCSDate nvarchar(20) NULL," & _
                                            "TDSDate nvarchar(20) NULL," & _
                                            "VerificationTrustee nvarchar(150) NULL," & _
                                            "VerificationTrust nvarchar(500) NULL," & _
                                            "Place nvarchar(500) NULL," & _
                                            "Date nvarchar(20) NULL," & _
                                            "Address1 nvarchar(500) NULL," & _
                                            "Address2 nvarchar(500) NULL," & _
                                            "AnnexIDate nvarchar(20) NULL," & _
                                            "AnnexIPlace nvarchar(500) NULL," & _
                                            "AnnexIAddr1 nvarchar(500) NULL," & _
                                            "AnnexIAddr2 nvarchar(500) NULL," & _
                                            "AnnexIIDate nvarchar(20) NULL," & _
                                            "AnnexIIFullName nvarchar(500) NULL," & _
                                            "AnnexIIDesignation nvarchar(500) NULL" & _
                                            ")"
            RunSqlResumeNext(strSql)
        End If
L0:
        Exit Sub
L1:
        ' Errors from the lookup or the CREATE end here with a message. The calling saver then
        ' goes on to its snapshot and delete.
        MsgBox("Error at frmForm13: checkForm13Table " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Rewrites TDS_Form13Units for the pair from the sprUnits grid, one database row per sheet
    ''' row. It uses the same snapshot, delete, insert and restore steps as SaveForm13.
    ''' </summary>
    Private Sub SaveForm13Units()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13UnitsTable()

        str = "delete From TDS_Form13Units Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        ' From here on, the old rows exist only in dtOld until UpdateDataSet succeeds.
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13Units Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        ' Reads sheet rows 0 through NonEmptyRowCount - 1. When the sheet holds no data the loop
        ' does not run, and the pair is left with no units rows because the delete has already
        ' happened.
        For iRow = 0 To sprUnits_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            ' Text columns take the cell's displayed Text. Total and EstimatedAmount take the cell
            ' Value through Val into float columns.
            dRow("Name") = sprUnits_Sheet1.Cells(iRow, 0).Text
            dRow("NoOfShares") = sprUnits_Sheet1.Cells(iRow, 1).Text
            dRow("ClassOfShares") = sprUnits_Sheet1.Cells(iRow, 2).Text
            dRow("Total") = Val(sprUnits_Sheet1.Cells(iRow, 3).Value)
            dRow("DistinctiveShares") = sprUnits_Sheet1.Cells(iRow, 4).Text
            dRow("EstimatedAmount") = Val(sprUnits_Sheet1.Cells(iRow, 5).Value)

            rsNew.Rows.Add(dRow)
        Next

        ' The restore uses the same select text as the write, so it targets the same AssesseeNo/AY
        ' rows.
        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13Units " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' The restore runs only if the delete completed, so an error during the table check or the
        ' snapshot leaves the table untouched.
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub
    ''' <summary>
    ''' Makes sure TDS_Form13Units exists, using the same existence test as checkForm13Table. AY may
    ''' hold 10 characters here.
    ''' </summary>
    Private Sub checkForm13UnitsTable()
        On Error GoTo L1
        Dim strSql As String
        Dim rsTemp As SqlDataReader
        Dim strTableName As String

        strTableName = "TDS_Form13Units"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            If rsTemp.HasRows = True Then
                rsTemp.Close()
                Exit Sub
            End If
            rsTemp.Close()
            ' The column names here must match the keys SaveForm13Units writes: Name, NoOfShares,
            ' ClassOfShares, Total, DistinctiveShares and EstimatedAmount.
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                            "[AssesseeNo] [bigint] NOT NULL," & _
                                            "[AY] [nvarchar](10) NULL," & _
                                            "[Name] [nvarchar](max) NULL," & _
                                            "[NoOfShares] [nvarchar](max) NULL," & _
                                            "[ClassOfShares] [nvarchar](max) NULL," & _
                                            "[Total] [float] NULL," & _
                                            "[DistinctiveShares] [nvarchar](max) NULL," & _
                                            "[EstimatedAmount] [float] NULL" & _
                                            ") ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                                            "AssesseeNo bigint NOT NULL," & _
                                            "AY nvarchar(10) NULL," & _
                                            "Name nvarchar(500) NULL," & _
                                            "NoOfShares nvarchar(500) NULL," & _
                                            "ClassOfShares nvarchar(500) NULL," & _
                                            "Total Double NULL," & _
                                            "DistinctiveShares nvarchar(500) NULL," & _
                                            "EstimatedAmount Double NULL" & _
                                            ")"
            RunSqlResumeNext(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13: checkForm13UnitsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub



    ''' <summary>
    ''' Rewrites TDS_Form13SprVDetails for the pair from the sprPointV grid, with the same snapshot,
    ''' delete, insert and restore steps.
    ''' </summary>
    Private Sub SaveForm13SprVDetails()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13SprVDetailsTable()

        str = "delete From TDS_Form13SprVDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13SprVDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        For iRow = 0 To sprPointV_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            ' Column 0 of the sheet is not read. The stored fields come from columns 1 to 3.
            dRow("AYQuarter") = sprPointV_Sheet1.Cells(iRow, 1).Text
            dRow("DueDate") = sprPointV_Sheet1.Cells(iRow, 2).Text
            dRow("reason") = sprPointV_Sheet1.Cells(iRow, 3).Text

            rsNew.Rows.Add(dRow)
        Next

        ' When the grid is empty, rsNew has no rows, and the pair ends with no SprV rows after a
        ' successful update.
        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13SprVDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rewrites TDS_Form13SprVIDetails for the pair from the sprPointVI grid, one row per sheet row
    ''' up to NonEmptyRowCount.
    ''' </summary>
    Private Sub SaveForm13SprVIDetails()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13SprVIDetailsTable()

        str = "delete From TDS_Form13SprVIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13SprVIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        For iRow = 0 To sprPointVI_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            ' The key AssementYear is spelled as it stands and must match the column name in the
            ' table. The four amount columns that follow go through Val, so unreadable text is
            ' stored as 0.
            dRow("AssementYear") = sprPointVI_Sheet1.Cells(iRow, 0).Text
            dRow("TotalIncomeAsPerReturn") = Val(sprPointVI_Sheet1.Cells(iRow, 1).Value)
            dRow("TotalIncomeAsPerAssessment") = Val(sprPointVI_Sheet1.Cells(iRow, 2).Value)
            dRow("TotalTaxReturnIncome") = Val(sprPointVI_Sheet1.Cells(iRow, 3).Value)
            dRow("TotalTaxAssessIncome") = Val(sprPointVI_Sheet1.Cells(iRow, 4).Value)

            rsNew.Rows.Add(dRow)
        Next

        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13SprVIDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rewrites TDS_Form13SprVIIDetails for the pair from the sprPointVII grid, reading sheet
    ''' columns 0 to 6 into seven fields.
    ''' </summary>
    Private Sub SaveForm13SprVIIDetails()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13SprVIIDetailsTable()

        str = "delete From TDS_Form13SprVIIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13SprVIIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        For iRow = 0 To sprPointVII_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            ' Column 0 is kept as text. Columns 1 to 6 are numeric payments and credits converted
            ' with Val.
            dRow("AssementYear") = sprPointVII_Sheet1.Cells(iRow, 0).Text
            dRow("TotalPayment") = Val(sprPointVII_Sheet1.Cells(iRow, 1).Value)
            dRow("TotalPaidAdvTax") = Val(sprPointVII_Sheet1.Cells(iRow, 2).Value)
            dRow("CreditClaimTDS") = Val(sprPointVII_Sheet1.Cells(iRow, 3).Value)
            dRow("CreditClaimTCS") = Val(sprPointVII_Sheet1.Cells(iRow, 4).Value)
            dRow("TaxPaidSATax") = Val(sprPointVII_Sheet1.Cells(iRow, 5).Value)
            dRow("NoticeTaxPaid") = Val(sprPointVII_Sheet1.Cells(iRow, 6).Value)

            rsNew.Rows.Add(dRow)
        Next

        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13SprVIIDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub


    ''' <summary>
    ''' Makes sure TDS_Form13SprVDetails exists, with the four fields SaveForm13SprVDetails writes
    ''' besides AssesseeNo. AY may hold 50 characters here.
    ''' </summary>
    Private Sub checkForm13SprVDetailsTable()
        On Error GoTo L1
        Dim strSql As String
        Dim rsTemp As SqlDataReader
        Dim strTableName As String

        strTableName = "TDS_Form13SprVDetails"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            If rsTemp.HasRows = True Then
                rsTemp.Close()
                Exit Sub
            End If
            rsTemp.Close()
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                            "[AssesseeNo] [bigint] NOT NULL," & _
                                            "[AY] [nvarchar](50) NULL," & _
                                            "[AYQuarter] [nvarchar](50) NULL," & _
                                            "[DueDate] [nvarchar](20) NULL," & _
                                            "[reason] [nvarchar](max) NULL" & _
                                            ") ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                                            "AssesseeNo bigint NOT NULL," & _
                                            "AY nvarchar(50) NULL," & _
                                            "AYQuarter nvarchar(50) NULL," & _
                                            "DueDate nvarchar(20) NULL," & _
                                            "reason nvarchar(500) NULL" & _
                                            ")"
            RunSqlResumeNext(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13: checkForm13SprVDetailsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Rewrites TDS_Form13SprVIIIDetails for the pair from the sprPointVIII grid: one text
    ''' previous-year column and five numeric sales and profit columns.
    ''' </summary>
    Private Sub SaveForm13SprVIIIDetails()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13SprVIIIDetailsTable()

        str = "delete From TDS_Form13SprVIIIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13SprVIIIDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        For iRow = 0 To sprPointVIII_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            dRow("PreviousYear") = sprPointVIII_Sheet1.Cells(iRow, 0).Text
            dRow("GrossSales") = Val(sprPointVIII_Sheet1.Cells(iRow, 1).Value)
            dRow("GPInRupees") = Val(sprPointVIII_Sheet1.Cells(iRow, 2).Value)
            ' The percent columns are stored as plain numbers taken from the cell Value by Val. No
            ' check ties them to the rupee columns beside them.
            dRow("GPInPercent") = Val(sprPointVIII_Sheet1.Cells(iRow, 3).Value)
            dRow("NPInRupees") = Val(sprPointVIII_Sheet1.Cells(iRow, 4).Value)
            dRow("NPInPercent") = Val(sprPointVIII_Sheet1.Cells(iRow, 5).Value)

            rsNew.Rows.Add(dRow)
        Next

        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13SprVIIIDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub
    ''' <summary>
    ''' Makes sure TDS_Form13SprVIIIDetails exists. Its five numeric columns are float on SQL Server
    ''' and Double on MySQL, matching the Val results SaveForm13SprVIIIDetails stores.
    ''' </summary>
    Private Sub checkForm13SprVIIIDetailsTable()
        On Error GoTo L1
        Dim strSql As String
        Dim rsTemp As SqlDataReader
        Dim strTableName As String

        strTableName = "TDS_Form13SprVIIIDetails"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            If rsTemp.HasRows = True Then
                rsTemp.Close()
                Exit Sub
            End If
            rsTemp.Close()
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                                            "[AssesseeNo] [bigint] NOT NULL," & _
                                            "[AY] [nvarchar](50) NULL," & _
                                            "[PreviousYear] [nvarchar](50) NULL," & _
                                            "[GrossSales] [float] NULL," & _
                                            "[GPInRupees] [float] NULL," & _
                                            "[GPInPercent] [float] NULL," & _
                                            "[NPInRupees] [float] NULL," & _
                                            "[NPInPercent] [float] NULL" & _
                                            ") ON [PRIMARY]"
            RunSqlResumeNext(strSql)
        Else
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                                            "AssesseeNo bigint NOT NULL," & _
                                            "AY nvarchar(50) NULL," & _
                                            "PreviousYear nvarchar(50) NULL," & _
                                            "GrossSales Double NULL," & _
                                            "GPInRupees Double NULL," & _
                                            "GPInPercent Double NULL," & _
                                            "NPInRupees Double NULL," & _
                                            "NPInPercent Double NULL" & _
                                            ")"
            RunSqlResumeNext(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13: checkForm13SprVIIIDetailsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Rewrites TDS_Form13SprIXDetails for the pair from the sprPointIX grid: a period label in
    ''' column 0 and five amounts in columns 1 to 5.
    ''' </summary>
    Private Sub SaveForm13SprIXDetails()
        On Error GoTo L1
        Dim iRow As Integer
        Dim strSql, str As String
        Dim rsNew As New DataTable
        Dim dRow As DataRow
        Dim blnSave As Boolean
        CheckDatabaseConnection()

        checkForm13SprIXDetailsTable()

        str = "delete From TDS_Form13SprIXDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = GetTable(Replace(str, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(str)

        strSql = "Select * From TDS_Form13SprIXDetails Where AssesseeNo = " & CStr(Val(lblAssesseeNo.Text)) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        rsNew = GetTable(strSql)

        For iRow = 0 To sprPointIX_Sheet1.NonEmptyRowCount - 1
            dRow = rsNew.NewRow
            dRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow("AY") = cboAssessmentYear.Text
            dRow("AssementYearPeriod") = sprPointIX_Sheet1.Cells(iRow, 0).Text
            dRow("AmtPayableAdvTax") = Val(sprPointIX_Sheet1.Cells(iRow, 1).Value)
            dRow("AmtPayableSATax") = Val(sprPointIX_Sheet1.Cells(iRow, 2).Value)
            dRow("AmtFOrNotice") = Val(sprPointIX_Sheet1.Cells(iRow, 3).Value)
            dRow("DeductorAmtPaid") = Val(sprPointIX_Sheet1.Cells(iRow, 4).Value)
            dRow("AmtPayableWealthTax") = Val(sprPointIX_Sheet1.Cells(iRow, 5).Value)

            rsNew.Rows.Add(dRow)
        Next

        ' Like the other savers, a failed update puts back the rows read into dtOld before the
        ' delete.
        If UpdateDataSet(strSql, rsNew) = False Then Connect.RestoreRows(strSql, dtOld)

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm13 : SaveForm13SprIXDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSql, dtOld)
        Resume L0
    End Sub

    ' Populate13 stood nowhere: it puts the form's fields into the report's text fields named
    ' after the controls (the report stand-in keeps them).
    Private Sub Populate13()
        ' SetCrText receives c.Name as the report field name and c.Text as its content, so each
        ' control's Name must equal a text field in ReportToView. Showing another form value on
        ' the report means adding its control to this array.
        For Each c As Control In New Control() {cboAssessmentYear, txtITOffice, txtAssessingOfficer, txtName, txtAddress, txtAddress1, txtAddress2, txtTAN, txtPAN, txtResidentialStatus, txtStatus, txtTotalIncome, txtTotalTax, txtTaxToBePaid, mskAdvanceTaxDate, mskAYPayment, mskTDSDate, mskTCSDate, cboIncomeSource, txtRate, txtExemptIncomeDetails, txtVerificationTrust, txtVerificationTrustee, txtplace, txtDate}
            SetCrText(ReportToView, c.Name, c.Text)
        Next
    End Sub

    ' The Annexure I and I-A preview buttons had no handlers: written like Button9_Click (Annexure II).
    ' Annexure I prints the schedule grid of the income source chosen in cboIncomeSource.
    Private Sub btnPreviewAnnexureI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexureI.Click
        ' The header ends the bold title with the income source text followed by /fb0. The footer
        ' carries only today's date.
        Dim f1 As String = "Name : " & txtName.Text & "/nAY : " & cboAssessmentYear.Text & "/n/fb1/cANNEXURE I/fb0/n/c/fb1SCHEDULE - " & cboIncomeSource.Text & "/fb0"
        Dim f2 As String = "/fb0Date  : " & Date.Today.ToString("dd/MM/yyyy")
        ' The grids are tried in array order, and Exit For stops after the first visible one, so
        ' at most one grid prints. If none is visible, nothing prints. The result depends on the
        ' form showing only the grid for the chosen source.
        For Each spr As FarPoint.Win.Spread.FpSpread In New FarPoint.Win.Spread.FpSpread() {sprSalari, sprIntOnSecurities, sprOtherInterest, sprInsurenceIII, sprNotInsuranceCommission, sprLotteryCommission, sprFees, sprImmovableProperty, sprUnits, sprRent, sprDividends, sprContract}
            If spr.Visible Then PrintSpreadSheet(spr, f1, f2) : Exit For
        Next
    End Sub

    ''' <summary>
    ''' Annexure I-A always prints sprAnnIA, whatever the options are set to. Its header holds the
    ''' name, the AY and the title, and its footer today's date.
    ''' </summary>
    Private Sub btnPreviewAnnexureIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexureIA.Click
        Dim f1 As String = "Name : " & txtName.Text & "/nAY : " & cboAssessmentYear.Text & "/n/fb1/cANNEXURE I-A/fb0"
        Dim f2 As String = "/fb0Date  : " & Date.Today.ToString("dd/MM/yyyy")
        PrintSpreadSheet(sprAnnIA, f1, f2)
    End Sub
End Class
