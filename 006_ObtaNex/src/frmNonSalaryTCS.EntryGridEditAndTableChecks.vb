' Handles keyboard movement and live tax recalculation in the entry spread grid, shows or hides
' the revised-return controls, and makes sure three database tables exist on either SQL Server or
' MySQL. A cell edit flows from a rate lookup (GetTDSTCSRateFY1819 or GetTDSTCSRate) into the
' shared fields blnSC, blnEC and dblSCRate, and then into CalculateTDS or CalculateTDSRounded. The
' surcharge decision is also kept in the grid: the label in cell (4,2) and the rate in cell (1,9).
' Later edits read it back from there instead of repeating the lookup. The table checks call
' CheckDatabaseConnection first and then branch on blnIsMySql, because each engine uses different
' probe and DDL syntax.
Imports GalreRenUpdate.GlobalDeclarations_Updates
Imports System.Data.OleDb
Imports GalreRenUpdate
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports RestSharp
Imports Newtonsoft.Json
Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter or Tab moves the active cell along a fixed route through the input cells. In column 1,
    ''' rows 0, 1 and 4 step down one row, and row 5 jumps to (0,3). In column 3, rows 0, 3 and 4
    ''' step down, and rows 2 and 5 jump to (1,5). In column 5, row 1 jumps to (3,5). Any other cell
    ''' is not moved by this handler.
    ''' </summary>
    Private Sub sprEntry_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        On Error GoTo L1
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 1, 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 5
                            sprEntry_Sheet1.SetActiveCell(0, 3)
                    End Select
                Case 3
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 0, 3, 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 2, 5
                            sprEntry_Sheet1.SetActiveCell(1, 5)
                    End Select
                Case 5
                    Select Case sprEntry_Sheet1.ActiveRowIndex
                        Case 1
                            sprEntry_Sheet1.SetActiveCell(3, 5)
                    End Select
            End Select
        End If
L0:
        Exit Sub
' Every handler in this file ends the same way: it shows the error text in a message box and then
' resumes at the exit label, so the form stays open.
L1:
        MsgBox("Error at frmNonSalaryTCS : sprEntry_KeyDown " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Recalculates as the user types. The column and row that were edited decide whether a full
    ''' rate lookup runs or only the tax amounts are recomputed.
    ''' </summary>
    Private Sub sprEntry_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        Dim sngTCSRate As Double
        On Error GoTo L2
        ' While blnShowTransaction is set, edits are ignored, so loading a saved transaction into
        ' the grid does not start recalculation.
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0
                        ' For an original return, the value typed in (0,1) is copied into (1,1).
                        ' PopulateReasonCertificateNo then runs with the copied value already in
                        ' place.
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                    Case 5
                        ' An edit in row 5 of column 1 does a full rate lookup. The surcharge
                        ' flags and rate are reset first, so values from an earlier lookup cannot
                        ' carry over if the lookup leaves them unchanged.
                        Dim Presumption44AA As Boolean = False
                        blnSC = False : blnEC = False : dblSCRate = 0
                        ' The financial-year label is compared as text, so this ordering only
                        ' holds for labels that share the same year-pair pattern. The arguments
                        ' come from grid cells: the last character of (5,7), the text of (4,5),
                        ' the first character of (1,3), the text of (2,3) and the numeric value of
                        ' (5,1), where Val turns an empty cell into 0. The code reads sngTCSRate,
                        ' blnSC and dblSCRate right after the call.
                        If lblFY.Text >= "2018-2019" Then
                            GetTDSTCSRateFY1819(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), sngTCSRate, "", Presumption44AA, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
                        Else
                            GetTDSTCSRate(lblFY.Text, Microsoft.VisualBasic.Right(sprEntry_Sheet1.Cells(5, 7).Text, 1), sprEntry_Sheet1.Cells(4, 5).Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1), sprEntry_Sheet1.Cells(2, 3).Text, Val(sprEntry_Sheet1.Cells(5, 1).Value), sngTCSRate, "", Presumption44AA, sprEntry_Sheet1.Cells(2, 5).Text, sprEntry_Sheet1.Cells(3, 5).Text, blnEC, blnSC, dblSCRate, "27EQ", "", sprEntry_Sheet1.Cells(0, 1).Text)
                        End If
                        ' A section note is attached to the rate cell (6,1) when the year label is
                        ' at or above the threshold and (4,5) is empty or holds one of the three
                        ' PAN status markers. Otherwise the note is cleared, so an old note is not
                        ' left on the cell after the PAN changes.
                        If lblFY.Text >= "2017-2018" And (sprEntry_Sheet1.Cells(4, 5).Text = "PANAPPLIED" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANINVALID" Or sprEntry_Sheet1.Cells(4, 5).Text = "PANNOTAVBL" Or sprEntry_Sheet1.Cells(4, 5).Text = "") Then
                            sprEntry_Sheet1.Cells(6, 1).Note = "Refer Section 206CC w.e.f. 01/04/2017"
                        Else
                            sprEntry_Sheet1.Cells(6, 1).Note = ""
                        End If
                        ' Both branches write dblSCRate into (1,9), so that cell always holds the
                        ' rate from this lookup, which is 0 if nothing set it. The label text in
                        ' (4,2) is what the later edit paths read to rebuild blnSC.
                        If blnSC Then
                            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                            sprEntry_Sheet1.Cells(1, 9).Value = dblSCRate
                        Else
                            sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                            sprEntry_Sheet1.Cells(1, 9).Value = dblSCRate
                        End If
                        ' If the return is revised and (1,3) begins with "C", the rate cell (6,1)
                        ' keeps its current value. In every other case it gets the looked-up rate,
                        ' rounded to 4 places.
                        If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") = True Then
                        Else
                            sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(sngTCSRate, 4)
                        End If

                        ' Code "6CO" in (5,7) skips the reduction below. Every other code can get
                        ' the reduced rate when the date condition is met.
                        Select Case sprEntry_Sheet1.Cells(5, 7).Text
                            Case "6CO"

                            Case Else
                                ' The reduction needs a valid date in (1,1) and must not be the
                                ' revised "C" case, whose rate was left untouched above.
                                If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = True And Not (cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") = True) Then
                                    ' When the date in (1,1) falls inside the fixed window, the
                                    ' rate is scaled by 0.75 and written back. For example, a
                                    ' looked-up rate of 1 becomes 0.75, and 0.1 becomes 0.075.
                                    If CDate(sprEntry_Sheet1.Cells(1, 1).Text) >= CDate("14/05/2020") And CDate(sprEntry_Sheet1.Cells(1, 1).Text) <= CDate("31/03/2021") Then
                                        sngTCSRate = Math.Round(sngTCSRate * 0.75, 4)
                                        sprEntry_Sheet1.Cells(6, 1).Text = Math.Round(sngTCSRate, 4)
                                    End If
                                End If
                        End Select

                        ' blnRoundTDS chooses between the rounded and unrounded calculation. Both
                        ' receive the flags and rate that were just set.
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                    ' Rows 3, 4 and 6 of column 1 need no new lookup. They only recompute the
                    ' amounts using the surcharge state stored earlier in the grid.
                    Case 3, 4, 6
                        ' The label was written with leading spaces, so it is trimmed before
                        ' comparing. "   Surcharge" gives True, and "   No Surcharge" trims to "No
                        ' Surcharge", which gives False.
                        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then blnSC = True Else blnSC = False
                        ' The surcharge rate comes back from (1,9), where the last lookup stored
                        ' it. An empty cell gives 0 through Val.
                        dblSCRate = Val(sprEntry_Sheet1.Cells(1, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                End Select
            ' Edits to rows 0 and 1 of column 3 also recompute the amounts from the stored
            ' surcharge state, without a new rate lookup.
            Case 3
                Select Case e.Row
                    Case 0, 1
                        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then blnSC = True Else blnSC = False
                        dblSCRate = Val(sprEntry_Sheet1.Cells(1, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                End Select
        End Select
L1:
        Exit Sub
L2:
        MsgBox("Error at frmNonSalaryTCS : sprEntry_EditChange " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

    ''' <summary>
    ''' Keyboard answer to the save prompt. Y runs the F5 button handler and then closes the prompt.
    ''' N or Escape only closes it. In both cases the entry grid is enabled again, because it stays
    ''' disabled while the prompt is showing.
    ''' </summary>
    Private Sub txtSave_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        On Error GoTo L1
        If e.KeyCode = Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf (e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape) Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : txtSave_KeyDown " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Switching between original and revised return changes which fields are visible. It then
    ''' reloads deductor info, challans and transactions, in that order, so the grids match the
    ''' selected return type.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboReturnType.SelectedIndexChanged
        On Error GoTo L1
        ' Skipped during form load, so setting the combo's initial value does not trigger the
        ' reloads before the form is ready.
        If blnFormLoad Then Exit Sub
        ' An original return hides the receipt-number, hash and updation-mode controls and the
        ' extra grid columns, and shows the previous-period acknowledgement field. Any other
        ' return type reverses all of these.
        If cboReturnType.Text = "Original" Then
            sprTransDetails_Sheet1.Columns(1).Visible = False
            sprChallan_Sheet1.Columns(2).Visible = False
            lblOriginalReceiptNo.Visible = False
            txtOrgReceiptNo.Visible = False
            lblPreviousReceiptNo.Visible = False
            txtPreviousReceiptNo.Visible = False
            txtConsolidateHash.Visible = False
            lblConsolidateHash.Visible = False
            lbllUpdationMode.Visible = False
            cboUpdationMode.Visible = False

            lblPreviousPeriodAck.Visible = True
            txtPreviousAckNo.Visible = True
        Else
            sprChallan_Sheet1.Columns(2).Visible = True
            sprTransDetails_Sheet1.Columns(1).Visible = True
            lblOriginalReceiptNo.Visible = True
            txtOrgReceiptNo.Visible = True
            lblPreviousReceiptNo.Visible = True
            txtPreviousReceiptNo.Visible = True
            txtConsolidateHash.Visible = True
            lblConsolidateHash.Visible = True
            lbllUpdationMode.Visible = True
            cboUpdationMode.Visible = True

            lblPreviousPeriodAck.Visible = False
            txtPreviousAckNo.Visible = False
        End If
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : cboReturnType_SelectedIndexChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Makes sure the TDS_CustomizeSection table exists. It never alters an existing table.
    ''' </summary>
    Private Sub CheckCustomizeSectionTable()
        On Error GoTo L1
        Dim strQuery As String
        Call CheckDatabaseConnection()
        Dim strTableName = "TDS_CustomizeSection"
        strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
        ' On SQL Server, a query on sys.Tables checks whether the table exists, and the table is
        ' created only when no row comes back. The reader is closed on both paths before RunSql
        ' runs.
        If blnIsMySql = False Then
            Dim dtrReader As SqlDataReader
            dtrReader = GetReader(strQuery)
            If dtrReader.HasRows = True Then
                dtrReader.Close()
            Else
                dtrReader.Close()
                strQuery = "CREATE TABLE [dbo]." & strTableName & "([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[SectionCode] [nvarchar](5) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_TDS_CustomizeSection] PRIMARY KEY CLUSTERED([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(strQuery)
            End If
        Else
            ' MySQL relies on CREATE TABLE IF NOT EXISTS, so no separate existence probe is
            ' needed.
            strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,SectionCode nvarchar(5) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strQuery)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : CheckCustomizeSectionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Makes sure the transaction table for the current financial year exists, and adds any newer
    ''' columns to an older copy. The table name is the fixed prefix followed by the text of lblFY,
    ''' so each year gets its own table.
    ''' </summary>
    Public Sub CheckTDSNonSalaryTCSTransactionTable(Optional strTabName As String = "")
        On Error GoTo L1
        Dim strQuery As String
        Dim strTableName As String
        Call CheckDatabaseConnection()
        ' On MySQL the name is wrapped in backticks for the DDL. The backticks are removed again
        ' for the information_schema lookup further down.
        If blnIsMySql = False Then
            strTableName = "TDS_NonSalaryTCSTransaction_" & lblFY.Text & ""
        Else
            strTableName = "`" & "TDS_NonSalaryTCSTransaction_" & lblFY.Text & "" & "`"
        End If
        strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then
            Dim dtrReader As SqlDataReader
            dtrReader = GetReader(strQuery)
            ' Once the table is known to exist, errors are ignored. An ALTER that adds a column
            ' the table already has then fails quietly, and the next statement still runs.
            If dtrReader.HasRows = True Then
                On Error Resume Next
                dtrReader.Close()
                ' Each column added here is also in the CREATE statement below. Because of this,
                ' older and newly created tables end up with the same columns.
                strQuery = "Alter Table [" & strTableName & "] Add [TaxOptOut115BAC] [nvarchar](5) NULL"
                RunSqlResumeNext(strQuery)

                strQuery = "Alter Table [" & strTableName & "] Add [IsPermanentEstIndia] [nvarchar](5) NULL"
                RunSqlResumeNext(strQuery)

                strQuery = "Alter Table [" & strTableName & "] Add [CentGovtPayYN] [nvarchar](50) NULL"
                RunSqlResumeNext(strQuery)

                strQuery = "Alter Table [" & strTableName & "] Add [CentGovtPayChallan] [nvarchar](10) NULL"
                RunSqlResumeNext(strQuery)

                strQuery = "Alter Table [" & strTableName & "] Add [CentGovtPayDate] [nvarchar](20) NULL"
                RunSqlResumeNext(strQuery)
            Else
                dtrReader.Close()
                strQuery = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL,[DeducteeName] [nvarchar](150) NULL,[PAN] [nvarchar](50) NULL,[PaymentDate] [nvarchar](20) NULL,[DeductionDate] [nvarchar](20) NULL,[TDSSection] [nvarchar](10) NULL,[Rate] [nvarchar](10) NULL,[ManualRate] [nvarchar](10) NULL,[TotalValue] [float] NULL,[AmountPaid] [float] NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL,[AmtAfterTDS] [float] NULL,[ReasonForDeduction] [nvarchar](10) NULL,[CertNo] [nvarchar](20) NULL,[ChallanStatus] [nvarchar](20) NULL,[TagedChallanID] [bigint] NULL,[DeducteeCode] [nvarchar](10) NULL,[NatureOfPayment] [nvarchar](200) NULL,[DeducteeStatus] [nvarchar](30) NULL,[ResStatus] [nvarchar](20) NULL,[IsPermanentEstIndia] [nvarchar](5) NULL,[LastDeducteeRefNo] [nvarchar](10) NULL,[LastPAN] [nvarchar](20) NULL,[LastTDS] [float] NULL,[LastSurcharge] [float] NULL,[LastEduCess] [float] NULL,[LastTotalTDSDeducted] [float] NULL,[LastTotalTDSDeposited] [float] NULL,[DeducteeRecNo] [nvarchar](20) NULL,[PANFlag] [nvarchar](5) NULL,[Pancounter] [nvarchar](5) NULL,[ReturnSecCode] [nvarchar](50) NULL,[SurchargeApplicable] [tinyint] NULL,[SCRate] [float] NULL,[Branch] [nvarchar](50) NULL,[CentGovtPayYN] [nvarchar](20) NULL,[CentGovtPayChallan] [nvarchar](50) NULL,[CentGovtPayDate] [nvarchar](20) NULL,[TaxOptOut115BAC] [nvarchar](5) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSqlResumeNext(strQuery)
            End If
        Else
            ' The MySQL existence check looks up the table by schema name and plain table name in
            ' information_schema. A result other than empty text means the table exists.
            strQuery = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName.Replace("`", "") & "' "
            If Getsqlvalue(strQuery, Nothing).ToString <> "" Then
                ' As on SQL Server, failures from columns that already exist are ignored, so the
                ' remaining ALTER statements still run.
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add COLUMN TaxOptOut115BAC nvarchar(5) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN IsPermanentEstIndia nvarchar(5) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN CentGovtPayYN nvarchar(50) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN CentGovtPayChallan nvarchar(10) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN CentGovtPayDate nvarchar(20) NULL"
                RunSqlResumeNext(strQuery)
            Else
                ' This column list repeats the SQL Server definition, with Double used in place of
                ' float. The two definitions must be kept in step when a column is added.
                strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL,DeducteeName nvarchar(150) NULL,PAN nvarchar(50) NULL,PaymentDate nvarchar(20) NULL,DeductionDate nvarchar(20) NULL,TDSSection nvarchar(10) NULL,Rate nvarchar(10) NULL,ManualRate nvarchar(10) NULL,TotalValue Double NULL,AmountPaid Double NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL,AmtAfterTDS Double NULL,ReasonForDeduction nvarchar(10) NULL,CertNo nvarchar(20) NULL,ChallanStatus nvarchar(20) NULL,TagedChallanID bigint NULL,DeducteeCode nvarchar(10) NULL,NatureOfPayment nvarchar(200) NULL,DeducteeStatus nvarchar(30) NULL,ResStatus nvarchar(20) NULL,IsPermanentEstIndia nvarchar(5) NULL,LastDeducteeRefNo nvarchar(10) NULL,LastPAN nvarchar(20) NULL,LastTDS Double NULL,LastSurcharge Double NULL,LastEduCess Double NULL,LastTotalTDSDeducted Double NULL,LastTotalTDSDeposited Double NULL,DeducteeRecNo nvarchar(20) NULL,PANFlag nvarchar(5) NULL,Pancounter nvarchar(5) NULL,ReturnSecCode nvarchar(50) NULL,SurchargeApplicable tinyint NULL,SCRate Double NULL,Branch nvarchar(50) NULL,CentGovtPayYN nvarchar(20) NULL,CentGovtPayChallan nvarchar(50) NULL,CentGovtPayDate nvarchar(20) NULL,TaxOptOut115BAC nvarchar(5) NULL,PRIMARY KEY (`ID`));"
                RunSqlResumeNext(strQuery)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : CheckTDSNonSalaryTCSTransactionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Makes sure the shared challan table exists, adding FormType and widening MinorHead on an
    ''' existing table.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        On Error GoTo L1
        Dim strQuery As String
        Call CheckDatabaseConnection()
        Dim strTableName = "TDS_ComputationChallan"
        strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then
            Dim dtrReader As SqlDataReader
            dtrReader = GetReader(strQuery)
            If dtrReader.HasRows = True Then
                dtrReader.Close()
                ' Errors are ignored from here, so adding FormType to a table that already has it
                ' does not stop the MinorHead change.
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add [FormType] [nvarchar](10) NULL"
                RunSqlResumeNext(strQuery)
                ' On SQL Server, MinorHead is widened to nvarchar(max) to match the CREATE
                ' statement below.
                strQuery = "Alter Table TDS_ComputationChallan Alter Column MinorHead nvarchar(max) null"
                RunSqlResumeNext(strQuery)
            Else
                dtrReader.Close()
                strQuery = "CREATE TABLE [dbo]." & strTableName & "([ChallanID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL,[Other] [float] NULL,[TotalTaxDeposited] [float] NULL,[ModeOfDeposite] [nvarchar](50) NULL,[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL,[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](50) NULL,[Utilization] [float] NULL,[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL,[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL,[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL,[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL,[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                RunSql(strQuery)
            End If
        Else
            strQuery = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strQuery, Nothing).ToString <> "" Then
                ' RunSql is used here instead of RunSqlResumeNext. If RunSql raises an error
                ' because the column already exists, the Resume Next set on this line moves on to
                ' the next statement.
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add COLUMN FormType nvarchar(10) NULL"
                RunSql(strQuery)
                ' On MySQL, MinorHead is widened to nvarchar(500), which is the width used in the
                ' MySQL CREATE statement.
                strQuery = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                RunSql(strQuery)
            Else
                strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ChallanID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL,FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,Interest Double NULL,Fees Double NULL,Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL,BSRCode nvarchar(10) NULL,ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL,MinorHead nvarchar(500) NULL,Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(50) NULL,Utilization Double NULL,PendingBalance Double NULL,LastTotalTaxDeposited Double NULL,ChallanMatchStatus nvarchar(1) NULL,LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL,LastDateOfDeposit nvarchar(20) NULL,ChallanDate nvarchar(20) NULL,ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL,DrawanOnBank nvarchar(100) NULL,ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ChallanID`));"
                RunSql(strQuery)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : CheckTDSComputationChallanTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
