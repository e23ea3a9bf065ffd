Imports System.Data.SqlClient

Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    Private Sub CheckTDSSummaryTable()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSTCSSummary_3CD"
        Dim strSQL As String

        ' Only the table name is checked, so an existing table with other columns or another
        ' schema is kept as it is and never altered.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        ' On this connection the reader must be closed before any other command runs on it, so
        ' both branches close it before the CREATE TABLE.
        rdsCheckTable = cmdCheckTable.ExecuteReader

        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            ' ID is an identity key, so rows get distinct IDs. Nothing stops two rows for the same
            ' AssesseeNo, FY and TAN.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL," & _
                                            "[TAN] [nvarchar](max) NULL,[SectionCode] [nvarchar](max) NULL,[NatureOfPayment] [nvarchar](max) NULL,[TotalAmtPaymentOrReceipt] [float] NULL," & _
                                            "[TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4] [float] NULL,[TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5] [float] NULL,[AmtOfTaxDeductedOutOf6] [float] NULL," & _
                                            "[TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7] [float] NULL,[AmtOfTaxDeductedOn8] [float] NULL," & _
                                            "[AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8] [float] NULL,CONSTRAINT [PK_TDS_TDSTCSSummary_3CD] " & _
                                            "PRIMARY KEY CLUSTERED ([ID] ASC) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                            "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        ' If an error came before ExecuteReader, the reader is still Nothing and this close is
        ' skipped. Otherwise it closes a reader the error path may have left open.
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        ' The error is shown and swallowed, so the caller carries on even when the table could not
        ' be made.
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    Private Sub CheckTDSReturnFileSummaryTable()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSReturnFileSummary_3CD"
        Dim strSQL As String

        ' Same check-then-create pattern as the deductions table. Only the name is matched.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        rdsCheckTable = cmdCheckTable.ExecuteReader

        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            ' Dates are kept as nvarchar(10) text, so no date checks or date ordering happen in
            ' the database. WhetherContainAllInfo holds at most three characters.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[TAN] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL," & _
                                            "[TypeOfForm] [nvarchar](10) NULL,[DueDate] [nvarchar](10) NULL,[DateOfFurnish] [nvarchar](10) NULL,[WhetherContainAllInfo] [nvarchar](3) NULL," & _
                                            "[TransDetails] [nvarchar](max) NULL,CONSTRAINT [PK_TDS_TDSReturnFileSummary_3CD] " & _
                                            "PRIMARY KEY CLUSTERED([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                            "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSReturnFileSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    Private Sub CheckTDSInterestPaidSummaryTable()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()

        Dim strTableName As String = "TDS_TDSInterestPaidSummary_3CD"
        Dim strSQL As String

        ' Same check-then-create pattern as the other two summary tables.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

        Dim cmdCheckTable As New SqlCommand(strSQL, cnTPTDS)
        Dim rdsCheckTable As SqlDataReader

        rdsCheckTable = cmdCheckTable.ExecuteReader

        If rdsCheckTable.HasRows = True Then
            rdsCheckTable.Close()
            cmdCheckTable = Nothing
        Else
            rdsCheckTable.Close()
            cmdCheckTable = Nothing

            ' Amounts are float and DateOfPayment is text. ChallanSrNo and BSRCode are cut off at
            ' ten characters by the column size.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[TAN] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL," & _
                                             "[AmountOfInterestPayable] [float] NULL,[AmountOfInterestPaid] [float] NULL,[DateOfPayment] [nvarchar](10) NULL,[ChallanSrNo] [nvarchar](10) NULL," & _
                                             "[BSRCode] [nvarchar](10) NULL,CONSTRAINT [PK_TDS_TDSInterestPaidSummary_3CD] " & _
                                             "PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, " & _
                                             "ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            cmdCheckTable = New SqlCommand(strSQL, cnTPTDS)
            cmdCheckTable.ExecuteNonQuery()

        End If

        cmdCheckTable = Nothing

PROC_EXIT:
        If Not rdsCheckTable Is Nothing Then
            cmdCheckTable = Nothing
            rdsCheckTable.Close()
        End If

        cmdCheckTable = Nothing

        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSReportFor3CD : CheckTDSInterestPaidSummaryTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    Private Sub frmTDSReportFor3CD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' The form opens inside the main MDI window and takes its colour and background image from
        ' frmAssesseeIndex.
        MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor

        ' The three tables are made before anything else on the screen. Each check reports and
        ' swallows its own errors, so loading goes on even if one fails.
        CheckTDSSummaryTable()
        CheckTDSReturnFileSummaryTable()
        CheckTDSInterestPaidSummaryTable()

        Dim im As New FarPoint.Win.Spread.InputMap

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch

        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' lblFY must be set here, before the computation table names below are built from it.
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        'Below function is used to load the status
        LoadStatus()

        'Temp Tables
        strTable24Q1 = "TDS_Form24QTDS_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_") & "_Q1"
        ' Each quarter table name uses the year text with "-" changed to "_". A year text of "X-Y"
        ' gives TDS_Form24QTDS_X_Y_Q2.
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

        ' Challan tables follow the same rule: form prefix, year with "_" in place of "-", then
        ' the quarter suffix Q1 to Q4.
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

        ' These names take lblFY.Text as it is, with the hyphen kept. They do not follow the
        ' underscore form used for the quarter tables.
        strSalaryComputationTable = "TDS_SalaryTDSTransaction_" & lblFY.Text
        strNonSalaryComputationTable = "TDS_NonSalaryTDSTransaction_" & lblFY.Text
        strNonResidentComputationTable = "TDS_NonResidentTDSTransaction_" & lblFY.Text
        strTCSComputationTable = "TDS_NonSalaryTCSTransaction_" & lblFY.Text

        ' The assessee name is added to whatever caption the form already has.
        Me.Text = Me.Text & "- " & strAssesseeName

        'Below function is used to build the form section name
        BuildFormSectionList()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Any error in Load jumps here and skips the steps after it, so later table names can be
        ' left unset for this form.
        MsgBox("Error at frmETDSReport : frmETDSReport_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

End Class
