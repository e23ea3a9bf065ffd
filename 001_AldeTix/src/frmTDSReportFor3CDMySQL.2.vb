Imports AldeTix.GalreRen_TDS
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports DataAccessLayer.DataGateway
Imports Microsoft.Win32

Partial Public Class frmTDSReportFor3CDMySQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the TDS/TCS summary table if it is missing. Any failure shows a message and returns
    ''' normally, so the form's load carries on.
    ''' </summary>
    Private Sub CheckTDSSummaryTable()
        On Error GoTo L1
        ' Runs before the command is built so that cnTPTDSMySql can be used for it.
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strTDSSummaryTable As String

        'TDS_TDSTCSSummary Table
        strTDSSummaryTable = "TDS_TDSTCSSummary_3CD"
        ' IF NOT EXISTS leaves an existing table as it is, so column changes made here reach only
        ' databases where the table is new.
        strSQL = "CREATE TABLE IF NOT EXISTS " & strTDSSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "FY nvarchar(10) NULL," &
                        "TAN nvarchar(500) NULL," &
                        "SectionCode nvarchar(500) NULL," &
                        "NatureOfPayment nvarchar(500) NULL," &
                        "TotalAmtPaymentOrReceipt Double NULL," &
                        "TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 Double NULL," &
                        "TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 Double NULL," &
                        "AmtOfTaxDeductedOutOf6 Double NULL," &
                        "TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 Double NULL," &
                        "AmtOfTaxDeductedOn8 Double NULL," &
                        "AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 Double NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)
        myCommand.ExecuteNonQuery()
        myCommand = Nothing

Err_Renamed:
        myCommand = Nothing
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resuming at Err_Renamed ends the error handler and leaves the sub without running the
        ' statement again.
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Same pattern as CheckTDSSummaryTable, for the table holding return-filing details.
    ''' </summary>
    Private Sub CheckTDSReturnFileSummaryTable()
        On Error GoTo L1
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strReturnSummaryTable As String

        strReturnSummaryTable = "TDS_TDSReturnFileSummary_3CD"
        ' Dates are stored as text of up to 10 characters. WhetherContainAllInfo allows at most 3.
        strSQL = "CREATE TABLE IF NOT EXISTS " & strReturnSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "TAN nvarchar(20) NULL," &
                        "FY nvarchar(10) NULL," &
                        "TypeOfForm nvarchar(10) NULL," &
                        "DueDate nvarchar(10) NULL," &
                        "DateOfFurnish nvarchar(10) NULL," &
                        "WhetherContainAllInfo nvarchar(3) NULL," &
                        "TransDetails nvarchar(500) NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)

        myCommand.ExecuteNonQuery()
        myCommand = Nothing

Err_Renamed:
        myCommand = Nothing
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSReturnFileSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Same pattern as CheckTDSSummaryTable, for the interest-paid table.
    ''' </summary>
    Private Sub CheckTDSInterestPaidSummaryTable()
        On Error GoTo L1
        CheckDatabaseConnection()

        Dim strSQL As String
        Dim strInterestPaidSummaryTable As String

        strInterestPaidSummaryTable = "TDS_TDSInterestPaidSummary_3CD"
        ' The amounts are Double. Payment date, challan serial and BSR code are text of up to 10
        ' characters each.
        strSQL = "CREATE TABLE IF NOT EXISTS " & strInterestPaidSummaryTable & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "TAN nvarchar(20) NULL," &
                        "FY nvarchar(10) NULL," &
                        "AmountOfInterestPayable Double NULL," &
                        "AmountOfInterestPaid Double NULL," &
                        "DateOfPayment nvarchar(10) NULL," &
                        "ChallanSrNo nvarchar(10) NULL," &
                        "BSRCode nvarchar(10) NULL " &
                        ",PRIMARY KEY (`ID`));"

        Dim myCommand As New MySqlCommand(strSQL, cnTPTDSMySql)
        myCommand.ExecuteNonQuery()

Err_Renamed:
        Exit Sub

L1:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSInterestPaidSummaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Err_Renamed
    End Sub

    Private Sub frmTDSReportFor3CD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A failure at any step below jumps to the message and skips every later step, including
        ' the table-name setup and BuildFormSectionList.
        On Error GoTo L1

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' The three tables are checked before the calls below, which name the same tables, so each
        ' has had a chance to be created first.
        CheckTDSSummaryTable()
        CheckTDSReturnFileSummaryTable()
        CheckTDSInterestPaidSummaryTable()

        Dim objCreateTable As New clsCreateTable
        clsCreateTable.AddAutoIcrementinID("TDS_TDSTCSSummary_3CD")
        clsCreateTable.AddAutoIcrementinID("TDS_TDSReturnFileSummary_3CD")
        clsCreateTable.AddAutoIcrementinID("TDS_TDSInterestPaidSummary_3CD")
        Dim input_map As FarPoint.Win.Spread.InputMap

        input_map = New FarPoint.Win.Spread.InputMap

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' This must run before the computation table names below, which are built from lblFY.Text.
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        LoadStatus()

        ' Quarterly names replace the hyphen in the financial-year text with an underscore, so
        ' "X-Y" gives "TDS_Form24QTDS_X_Y_Q1". The same rule is used for every form, for Q1 to Q4,
        ' and for the challan tables.
        strTable24Q1 = "TDS_Form24QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strTable24Q2 = "TDS_Form24QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strTable24Q3 = "TDS_Form24QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strTable24Q4 = "TDS_Form24QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strTable26Q1 = "TDS_Form26QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strTable26Q2 = "TDS_Form26QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strTable26Q3 = "TDS_Form26QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strTable26Q4 = "TDS_Form26QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strTable27Q1 = "TDS_Form27QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strTable27Q2 = "TDS_Form27QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strTable27Q3 = "TDS_Form27QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strTable27Q4 = "TDS_Form27QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strTable27EQ1 = "TDS_Form27EQTCS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strTable27EQ2 = "TDS_Form27EQTCS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strTable27EQ3 = "TDS_Form27EQTCS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strTable27EQ4 = "TDS_Form27EQTCS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strChallanTable24Q1 = "TDS_Form24QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strChallanTable24Q2 = "TDS_Form24QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strChallanTable24Q3 = "TDS_Form24QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strChallanTable24Q4 = "TDS_Form24QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strChallanTable26Q1 = "TDS_Form26QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strChallanTable26Q2 = "TDS_Form26QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strChallanTable26Q3 = "TDS_Form26QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strChallanTable26Q4 = "TDS_Form26QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strChallanTable27Q1 = "TDS_Form27QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strChallanTable27Q2 = "TDS_Form27QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strChallanTable27Q3 = "TDS_Form27QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strChallanTable27Q4 = "TDS_Form27QChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        strChallanTable27EQ1 = "TDS_Form27EQChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        strChallanTable27EQ2 = "TDS_Form27EQChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q2"
        strChallanTable27EQ3 = "TDS_Form27EQChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q3"
        strChallanTable27EQ4 = "TDS_Form27EQChallan_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q4"

        ' These names use lblFY.Text as shown, without replacing the hyphen, unlike the quarterly
        ' names above.
        strSalaryComputationTable = "TDS_SalaryTDSTransaction_" & lblFY.Text
        strNonSalaryComputationTable = "TDS_NonSalaryTDSTransaction_" & lblFY.Text
        strNonResidentComputationTable = "TDS_NonResidentTDSTransaction_" & lblFY.Text
        strTCSComputationTable = "TDS_NonSalaryTCSTransaction_" & lblFY.Text

        ' The assessee name is appended to the existing caption each time this handler runs.
        Me.Text = Me.Text & "- " & GalreRen_TDS.strAssesseeName

        Call BuildFormSectionList()
L0:
        Exit Sub
L1:
        ' This message names frmETDSReport and frmETDSReport_Load, not this form's own name.
        MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
