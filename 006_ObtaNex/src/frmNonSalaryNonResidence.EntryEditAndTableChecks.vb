' Handles edits in the non-resident TDS entry grid, the save prompt's key presses and the switch
' between return types, and makes sure three database tables exist with their current columns.
' Editing certain sprEntry cells either looks up a fresh rate (column 1, row 5) or reuses the
' surcharge state already shown in the grid. Either way the tax is then recomputed through
' CalculateTDS or CalculateTDSRounded, as blnRoundTDS selects. The fields blnEC, blnSC and
' dblSCRate carry the last lookup's results between edits, and grid cells (4,2) and (2,9) mirror
' the surcharge state so that later edits can read it back. Each table check branches on
' blnIsMySql, asks the catalog whether the table exists, and then either alters the existing table
' with errors ignored or creates it in full.
Imports FarPoint.Win.Spread
Imports System.Math

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes an edit first by column, then by row. Only column 1 rows 0, 3, 5 and 6 and column 3
    ''' rows 0 and 1 do any work; edits to every other cell fall through both Select blocks
    ''' unchanged.
    ''' </summary>
    Private Sub sprEntry_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprEntry.EditChange
        ' While blnShowTransaction is set, grid edits cause no copying, rate lookup or
        ' recalculation.
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0
                        ' Only an Original return copies row 0 into row 1 of this column and then
                        ' calls PopulateReasonCertificateNo. For any other return type a row-0
                        ' edit does nothing here.
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                    Case 5
                        ' dblRate and blnManualRate are locals that are handed to the rate lookup;
                        ' dblRate is read afterwards to fill cell (7,1).
                        Dim dblRate As Double
                        Dim blnManualRate As Boolean
                        ' The shared surcharge fields are cleared before every lookup, so values
                        ' left by an earlier edit don't survive if the lookup leaves them
                        ' unchanged.
                        blnEC = False
                        blnSC = False
                        dblSCRate = 0
                        blnManualRate = False
                        ' The financial-year label is compared as text. "2019-2020" sorts after
                        ' "2018-2019" because the fourth character 9 beats 8, so it goes to
                        ' GetTDSTCSRateFY1819, while "2017-2018" goes to GetTDSTCSRate. Both calls
                        ' get the same arguments: the first three characters of (1,9), the first
                        ' character of (1,3), the amount in (5,1) read through Val, the cells
                        ' (5,7) and (6,7), and the literal "27Q".
                        If lblFY.Text >= "2018-2019" Then
                            GetTDSTCSRateFY1819(lblFY.Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3),
                                    sprEntry_Sheet1.Cells(3, 5).Text.Trim,
                                    Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1),
                                    sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value),
                           dblRate, "", blnManualRate, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q",
                                                sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
                        Else
                            GetTDSTCSRate(lblFY.Text, Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 9).Text, 3),
                                    sprEntry_Sheet1.Cells(3, 5).Text.Trim,
                                    Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1),
                                    sprEntry_Sheet1.Cells(2, 3).Text.Trim, Val(sprEntry_Sheet1.Cells(5, 1).Value),
                           dblRate, "", blnManualRate, sprEntry_Sheet1.Cells(5, 7).Text, sprEntry_Sheet1.Cells(6, 7).Text, blnEC, blnSC, dblSCRate, "27Q",
                                                sprEntry_Sheet1.Cells(3, 1).Text.Trim, sprEntry_Sheet1.Cells(0, 1).Text)
                        End If

                        ' The label in (4,2) is written with three leading spaces. The other edit
                        ' cases Trim it before comparing with "Surcharge", so the padding doesn't
                        ' break that check. Cell (2,9) gets dblSCRate on both branches, and it is
                        ' the cell those cases read the rate back from.
                        If blnSC Then
                            sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                            sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate
                        Else
                            sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                            sprEntry_Sheet1.Cells(2, 9).Value = dblSCRate
                        End If

                        ' For a Revised return whose (1,3) text starts with "C", the rate already
                        ' in (7,1) is kept. Every other combination overwrites it with the
                        ' looked-up rate.
                        If cboReturnType.Text = "Revised" And sprEntry_Sheet1.Cells(1, 3).Text.StartsWith("C") Then

                        Else
                            ' Math.Round to four places turns, for example, 10.123456 into
                            ' 10.1235. By default Math.Round sends a midpoint to the even digit.
                            ' The Double becomes text when it is assigned to the cell.
                            sprEntry_Sheet1.Cells(7, 1).Text = Round(dblRate, 4)
                        End If
                        ' blnRoundTDS alone picks the rounded or unrounded calculation; both
                        ' receive the same three surcharge values.
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                    ' Rows 3 and 6 recalculate without a new lookup. blnSC and dblSCRate are
                    ' rebuilt from grid cells (4,2) and (2,9), and blnEC keeps whatever the last
                    ' row-5 lookup left in it.
                    Case 3, 6
                        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
                            blnSC = True
                        Else
                            blnSC = False
                        End If
                        ' Val reads the leading number of the cell and returns 0 for an empty
                        ' cell, so a blank (2,9) means a surcharge rate of 0.
                        dblSCRate = Val(sprEntry_Sheet1.Cells(2, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                End Select
            ' Column 3, rows 0 and 1, run the same recalculation as column 1, rows 3 and 6, again
            ' reading the surcharge state back from the grid.
            Case 3
                Select Case e.Row
                    Case 0, 1
                        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
                            blnSC = True
                        Else
                            blnSC = False
                        End If
                        dblSCRate = Val(sprEntry_Sheet1.Cells(2, 9).Value)
                        If blnRoundTDS Then
                            CalculateTDSRounded(blnEC, blnSC, dblSCRate)
                        Else
                            CalculateTDS(blnEC, blnSC, dblSCRate)
                        End If
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Answers the save confirmation shown in grpSaveTransaction. The grid stays disabled until one
    ''' of the handled keys is pressed.
    ''' </summary>
    Private Sub txtSave_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSave.KeyDown
        ' Y runs the same save as the F5 button by calling btnF5_Click directly. That call
        ' finishes before the prompt is hidden and the grid is enabled again.
        If e.KeyCode = Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches the form between Original and other return types, then reloads the data shown for
    ''' the chosen type.
    ''' </summary>
    Private Sub cboReturnType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        ' Skipped during form load, so setting the combo's first value doesn't trigger the
        ' visibility changes and reloads.
        If blnFormLoad Then Exit Sub
        ' Original hides the revision-only inputs: the original and previous receipt numbers, the
        ' consolidated hash, the updation mode and one column in each of two grids. It shows the
        ' previous-period acknowledgement instead. Any other text does the reverse.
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
        ' After the visibility change, deductor info, challan details and all transactions are
        ' reloaded in that order.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)
    End Sub

    ''' <summary>
    ''' Ensures the section customisation table exists. It is created when absent; when present, its
    ''' SectionCode column is set to nvarchar(20) NULL.
    ''' </summary>
    Private Sub CheckCustomizeSectionTable()
        ' Errors raised before the first On Error Resume Next go to err_Handler, which shows a
        ' message and leaves the sub.
        On Error GoTo err_Handler
        Dim strTableName As String
        Dim strQuery As String
        CheckDatabaseConnection()
        strTableName = "TDS_CustomizeSection"
        ' blnIsMySql picks the dialect: SQL Server syntax with sys.Tables and bracketed types, or
        ' MySQL syntax with information_schema, backticks and AUTO_INCREMENT.
        If blnIsMySql = False Then

            ' The SQL Server check matches on the bare table name only, not on the schema.
            strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim SQLReadertmp As SqlClient.SqlDataReader
            SQLReadertmp = GetReader(strQuery)

            ' Any row returned from sys.Tables means the table exists. The reader is closed on
            ' both branches before another statement runs, because an open SqlDataReader keeps its
            ' connection busy.
            If SQLReadertmp.HasRows = True Then
                SQLReadertmp.Close()
                ' From this point on, errors are passed over instead of reaching err_Handler, so a
                ' failing ALTER leaves the table as it was and raises no message.
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Alter Column SectionCode [nvarchar](20) NULL"
                RunSqlResumeNext(strQuery)
            Else
                SQLReadertmp.Close()
                ' The new table has an identity ID as its clustered primary key. AssesseeNo,
                ' SectionCode and FormType are all nullable.
                strQuery = "CREATE TABLE [dbo]." & strTableName & "(" &
                      "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                      "[AssesseeNo] [bigint] NULL," &
                      "[SectionCode] [nvarchar](20) NULL," &
                      "[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_TDS_CustomizeSection] PRIMARY KEY CLUSTERED(" &
                      "[ID] ASC" &
                      ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                      ") ON [PRIMARY]"
                RunSql(strQuery)
            End If
        Else
            ' The MySQL check is limited to the schema strMySQLDBname, so a table with the same
            ' name in another database isn't counted.
            strQuery = "SELECT Table_name from information_schema.tables " &
                  " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            ' A non-empty table name returned by Getsqlvalue means the table exists.
            If Getsqlvalue(strQuery, Nothing).ToString <> "" Then
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Modify SectionCode nvarchar(20) NULL"
                RunSqlResumeNext(strQuery)
            Else
                ' IF NOT EXISTS keeps the create from failing if the table already exists by the
                ' time this statement runs.
                strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                       "ID bigint NOT NULL AUTO_INCREMENT," &
                       "AssesseeNo bigint NULL," &
                       "SectionCode nvarchar(20) NULL," &
                       "FormType nvarchar(10) NULL ,PRIMARY KEY (`ID`));"
                RunSql(strQuery)
            End If
        End If
exit_Handler:
        Exit Sub
' Reports the sub name and Err.Description, then resumes at exit_Handler so the sub ends normally.
err_Handler:
        MsgBox("Error at frmNonSalaryNonResidence : CheckCustomizeSectionTable " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Ensures this form's transaction table for the current financial year exists with all its
    ''' current columns. The name includes lblFY.Text, so each year has its own table.
    ''' </summary>
    Public Sub CheckNonResidentTDSTable(Optional strTabName As String = "")
        On Error GoTo err_Handler
        Dim strQuery As String
        Dim strTableName As String
        CheckDatabaseConnection()
        ' For FY "2019-2020" the name becomes TDS_NonResidentTDSTransaction_2019-2020. The hyphen
        ' needs quoting, so the SQL Server statements wrap the name in brackets, and the MySQL
        ' name carries its own backticks.
        If blnIsMySql = False Then
            strTableName = "TDS_NonResidentTDSTransaction_" & lblFY.Text
        Else
            strTableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
        End If
        If blnIsMySql = False Then

            ' sys.Tables is searched with the unbracketed name, which is the form the catalog
            ' stores.
            strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim SQLReadertmp As SqlClient.SqlDataReader
            SQLReadertmp = GetReader(strQuery)

            ' Each column added to an existing table gets its own statement. A column that already
            ' exists then fails alone, and the other statements are still tried.
            If SQLReadertmp.HasRows = True Then
                SQLReadertmp.Close()
                On Error Resume Next
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194N3Crore [float] NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194NF20L3Crore [float] NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194NFT3Crore [float] NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add TaxOptOut115BAC [nvarchar](5) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194NF20L [float] NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194NF1Crore [float] NULL"
                RunSqlResumeNext(strQuery)
                ' These four columns are added in one statement, so they are added together or not
                ' at all.
                strQuery = "Alter Table [" & strTableName & "] Add EmailID [nvarchar](max) NULL,ContactNo [nvarchar](max) NULL,Address [nvarchar](max) NULL,TIN [nvarchar](max) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table [" & strTableName & "] Add AmtSec194N [float] NULL"
                RunSqlResumeNext(strQuery)
            Else
                SQLReadertmp.Close()
                ' A fresh table is created with every column the ALTERs above would add, so new
                ' tables and upgraded tables end up with the same columns. ID is an identity and
                ' the clustered primary key.
                strQuery = "CREATE TABLE [dbo].[" & strTableName & "](" &
                          "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                          "[AssesseeNo] [bigint] NULL," &
                          "[Quarter] [nvarchar](10) NULL," &
                          "[ReturnType] [nvarchar](10) NULL," &
                          "[UpdationMode] [nvarchar](10) NULL," &
                          "[DeducteeName] [nvarchar](150) NULL," &
                          "[PAN] [nvarchar](50) NULL," &
                          "[PaymentDate] [nvarchar](20) NULL," &
                          "[DeductionDate] [nvarchar](20) NULL," &
                          "[RateAsPer] [nvarchar](50) NULL," &
                          "[TDSSection] [nvarchar](10) NULL," &
                          "[Rate] [nvarchar](10) NULL," &
                          "[ManualRate] [nvarchar](10) NULL," &
                          "[AmountPaid] [float] NULL," &
                          "[TDS] [float] NULL," &
                          "[Surcharge] [float] NULL," &
                          "[EduCess] [float] NULL," &
                          "[TotalTDS] [float] NULL," &
                          "[AmtAfterTDS] [float] NULL," &
                          "[ReasonForDeduction] [nvarchar](10) NULL," &
                          "[CertNo] [nvarchar](20) NULL," &
                          "[ChallanStatus] [nvarchar](20) NULL," &
                          "[TagedChallanID] [bigint] NULL," &
                          "[DeducteeCode] [nvarchar](10) NULL," &
                          "[NatureOfPayment] [nvarchar](Max) NULL," &
                          "[NatureOfRemittance] [nvarchar](Max) NULL," &
                          "[DeducteeStatus] [nvarchar](30) NULL," &
                          "[ResStatus] [nvarchar](20) NULL," &
                          "[AckNo15CA] [nvarchar](20) NULL," &
                          "[GrossingUp] [nvarchar](5) NULL," &
                          "[Country] [nvarchar](max) NULL," &
                          "[LastDeducteeRefNo] [nvarchar](10) NULL," &
                          "[LastPAN] [nvarchar](20) NULL," &
                          "[LastTDS] [float] NULL," &
                          "[LastSurcharge] [float] NULL," &
                          "[LastEduCess] [float] NULL," &
                          "[LastTotalTDSDeducted] [float] NULL," &
                          "[LastTotalTDSDeposited] [float] NULL," &
                          "[DeducteeRecNo] [nvarchar](20) NULL," &
                          "[PANFlag] [nvarchar](5) NULL," &
                          "[Pancounter] [nvarchar](5) NULL," &
                          "[ReturnSecCode] [nvarchar](50) NULL," &
                          "[SurchargeApplicable] [tinyint] NULL," &
                          "[Branch] [nvarchar](50) NULL," &
                          "[SCRate] [float] NULL," &
                          "[EmailID] [nvarchar](max) NULL," &
                          "[ContactNo] [nvarchar](max) NULL," &
                          "[Address] [nvarchar](max) NULL," &
                          "[TIN] [nvarchar](max) NULL," &
                          "[AmtSec194N3Crore] [float] NULL," &
                          "[AmtSec194NF20L3Crore] [float] NULL," &
                          "[AmtSec194NFT3Crore] [float] NULL," &
                          "[TaxOptOut115BAC] [nvarchar](5) NULL," &
                          "[AmtSec194N] [float] NULL," &
                          "[AmtSec194NF20L] [float] NULL," &
                          "[AmtSec194NF1Crore] [float] NULL," &
                          "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED (" &
                          "[ID] ASC " &
                          " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                          ") ON [PRIMARY]"
                RunSql(strQuery)
            End If
        Else
            ' The backticks are stripped for the information_schema comparison, because TABLE_NAME
            ' holds the bare name.
            strQuery = "SELECT Table_name from information_schema.tables " &
                   " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName.Replace("`", "") & "' "

            ' A non-empty result means the year's table is already in strMySQLDBname; otherwise it
            ' is created below.
            If Getsqlvalue(strQuery, Nothing).ToString <> "" Then
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194N3Crore Double NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194NF20L3Crore Double NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194NFT3Crore Double NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN TaxOptOut115BAC nvarchar(5) NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194NF20L Double NULL"
                RunSqlResumeNext(strQuery)
                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194NF1Crore Double NULL"
                RunSqlResumeNext(strQuery)
                ' MySQL form of the combined four-column add. It uses nvarchar(500) where SQL
                ' Server uses nvarchar(max), and the columns sit inside parentheses after COLUMN.
                strQuery = "Alter Table " & strTableName & " Add COLUMN (EmailID nvarchar(500) NULL,ContactNo nvarchar(500) NULL,Address nvarchar(500) NULL,TIN nvarchar(500) NULL)"
                RunSqlResumeNext(strQuery)

                strQuery = "Alter Table " & strTableName & " Add COLUMN AmtSec194N Double NULL"
                RunSqlResumeNext(strQuery)
            Else
                ' Creates the same columns as the SQL Server table, with Double in place of float
                ' and nvarchar(500) in place of nvarchar(max). ID is declared AUTO_INCREMENT and
                ' is the primary key.
                strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                           "ID bigint NOT NULL AUTO_INCREMENT," &
                           "AssesseeNo bigint NULL," &
                           "Quarter nvarchar(10) NULL," &
                           "ReturnType nvarchar(10) NULL," &
                           "UpdationMode nvarchar(10) NULL," &
                           "DeducteeName nvarchar(150) NULL," &
                           "PAN nvarchar(50) NULL," &
                           "PaymentDate nvarchar(20) NULL," &
                           "DeductionDate nvarchar(20) NULL," &
                           "RateAsPer nvarchar(50) NULL," &
                           "TDSSection nvarchar(10) NULL," &
                           "Rate nvarchar(10) NULL," &
                           "ManualRate nvarchar(10) NULL," &
                           "AmountPaid Double NULL," &
                           "TDS Double NULL," &
                           "Surcharge Double NULL," &
                           "EduCess Double NULL," &
                           "TotalTDS Double NULL," &
                           "AmtAfterTDS Double NULL," &
                           "ReasonForDeduction nvarchar(10) NULL," &
                           "CertNo nvarchar(20) NULL," &
                           "ChallanStatus nvarchar(20) NULL," &
                           "TagedChallanID bigint NULL," &
                           "DeducteeCode nvarchar(10) NULL," &
                           "NatureOfPayment nvarchar(500) NULL," &
                           "NatureOfRemittance nvarchar(500) NULL," &
                           "DeducteeStatus nvarchar(30) NULL," &
                           "ResStatus nvarchar(20) NULL," &
                           "AckNo15CA nvarchar(20) NULL," &
                           "GrossingUp nvarchar(5) NULL," &
                           "Country nvarchar(500) NULL," &
                           "LastDeducteeRefNo nvarchar(10) NULL," &
                           "LastPAN nvarchar(20) NULL," &
                           "LastTDS Double NULL," &
                           "LastSurcharge Double NULL," &
                           "LastEduCess Double NULL," &
                           "LastTotalTDSDeducted Double NULL," &
                           "LastTotalTDSDeposited Double NULL," &
                           "DeducteeRecNo nvarchar(20) NULL," &
                           "PANFlag nvarchar(5) NULL," &
                           "Pancounter nvarchar(5) NULL," &
                           "ReturnSecCode nvarchar(50) NULL," &
                           "SurchargeApplicable tinyint NULL," &
                           "Branch nvarchar(50) NULL," &
                           "SCRate Double NULL," &
                           "EmailID nvarchar(500) NULL," &
                           "ContactNo nvarchar(500) NULL," &
                           "Address nvarchar(500) NULL," &
                           "TIN nvarchar(500) NULL," &
                           "AmtSec194N Double NULL," &
                           "AmtSec194NF20L Double NULL," &
                           "AmtSec194NF1Crore Double NULL," &
                           "AmtSec194N3Crore Double NULL," &
                           "AmtSec194NF20L3Crore Double NULL," &
                           "TaxOptOut115BAC nvarchar(5) NULL," &
                           "AmtSec194NFT3Crore Double NULL," &
                           "PRIMARY KEY (`ID`));"
                RunSql(strQuery)
            End If

        End If
exit_Handler:
        Exit Sub
err_Handler:
        MsgBox("Error at frmNonSalaryNonResidence : CheckNonResidentTDSTable " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

    ''' <summary>
    ''' Ensures the challan table exists. Unlike the transaction table it is not split by year; rows
    ''' carry their own FY, Quarter and FormType columns.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        On Error GoTo err_Handler
        Dim strTableName As String
        Dim strQuery As String
        CheckDatabaseConnection()
        ' The name is fixed, so every financial year and form type shares this one table.
        strTableName = "TDS_ComputationChallan"
        If blnIsMySql = False Then

            strQuery = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim SQLReadertmp As SqlClient.SqlDataReader
            SQLReadertmp = GetReader(strQuery)

            If SQLReadertmp.HasRows = True Then
                SQLReadertmp.Close()
                ' For an existing table, FormType is added and MinorHead is set to nvarchar(max).
                ' Either statement may fail without stopping the other.
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add [FormType] [nvarchar](10) NULL"
                RunSqlResumeNext(strQuery)
                ' This statement spells out the table name instead of using strTableName, so the
                ' two must stay the same.
                strQuery = "Alter Table TDS_ComputationChallan Alter Column MinorHead nvarchar(max) null"
                RunSqlResumeNext(strQuery)
            Else
                SQLReadertmp.Close()
                ' A new table gets ChallanID as an identity clustered primary key, with FormType
                ' already included so no later ALTER is needed.
                strQuery = "CREATE TABLE [dbo]." & strTableName &
                      "([ChallanID] [bigint] IDENTITY(1,1) NOT NULL," &
                      "[AssesseeNo] [bigint] NULL," &
                      "[UpdationMode] [nvarchar](20) NULL," &
                      "[FY] [nvarchar](10) NULL," &
                      "[Quarter] [nvarchar](10) NULL," &
                      "[ReturnType] [nvarchar](10) NULL," &
                      "[TDSSection] [nvarchar](10) NULL," &
                      "[TDS] [float] NULL," &
                      "[Surcharge] [float] NULL," &
                      "[EduCess] [float] NULL," &
                      "[Interest] [float] NULL," &
                      "[Fees] [float] NULL," &
                      "[Other] [float] NULL," &
                      "[TotalTaxDeposited] [float] NULL," &
                      "[ModeOfDeposite] [nvarchar](50) NULL," &
                      "[BSRCode] [nvarchar](10) NULL," &
                      "[ChallanNo] [nvarchar](10) NULL," &
                      "[DateOfDeposit] [nvarchar](20) NULL," &
                      "[MinorHead] [nvarchar](max) NULL," &
                      "[Interest2] [float] NULL,[Other2] [float] NULL," &
                      "[MajorHead] [nvarchar](50) NULL," &
                      "[Utilization] [float] NULL,[PendingBalance] [float] NULL," &
                      "[LastTotalTaxDeposited] [float] NULL," &
                      "[ChallanMatchStatus] [nvarchar](1) NULL," &
                      "[LastBSRCode] [nvarchar](10) NULL," &
                      "[LastChallanNo] [nvarchar](10) NULL," &
                      "[LastDateOfDeposit] [nvarchar](20) NULL," &
                      "[ChallanDate] [nvarchar](20) NULL," &
                      "[ChequeNo] [nvarchar](50) NULL," &
                      "[ChequeDate] [nvarchar](20) NULL," &
                      "[DrawanOnBank] [nvarchar](100) NULL," &
                      "[ReceivingBank] [nvarchar](100) NULL," &
                      "[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED (" &
                      "[ChallanID] ASC" &
                      " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                      ") ON [PRIMARY]"
                RunSql(strQuery)
            End If

        Else
            ' Same schema-limited existence check as the other tables, using the unquoted name.
            strQuery = "SELECT Table_name from information_schema.tables " &
                   " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            If Getsqlvalue(strQuery, Nothing).ToString <> "" Then
                On Error Resume Next
                strQuery = "Alter Table " & strTableName & " Add COLUMN FormType nvarchar(10) NULL"
                RunSqlResumeNext(strQuery)
                ' On MySQL, MinorHead becomes nvarchar(500), matching the width used when the
                ' table is created there.
                strQuery = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                RunSqlResumeNext(strQuery)
            Else
                ' MySQL create with ChallanID as an AUTO_INCREMENT primary key and Double for the
                ' amount columns.
                strQuery = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ChallanID bigint NOT NULL AUTO_INCREMENT," &
                          "AssesseeNo bigint NULL," &
                          "UpdationMode nvarchar(20) NULL," &
                          "FY nvarchar(10) NULL," &
                          "Quarter nvarchar(10) NULL," &
                          "ReturnType nvarchar(10) NULL," &
                          "TDSSection nvarchar(10) NULL," &
                          "TDS Double NULL," &
                          "Surcharge Double NULL," &
                          "EduCess Double NULL," &
                          "Interest Double NULL," &
                          "Fees Double NULL," &
                          "Other Double NULL," &
                          "TotalTaxDeposited Double NULL," &
                          "ModeOfDeposite nvarchar(50) NULL," &
                          "BSRCode nvarchar(10) NULL," &
                          "ChallanNo nvarchar(10) NULL," &
                          "DateOfDeposit nvarchar(20) NULL," &
                          "MinorHead nvarchar(500) NULL," &
                          "Interest2 Double NULL,Other2 Double NULL," &
                          "MajorHead nvarchar(50) NULL," &
                          "Utilization Double NULL,PendingBalance Double NULL," &
                          "LastTotalTaxDeposited Double NULL," &
                          "ChallanMatchStatus nvarchar(1) NULL," &
                          "LastBSRCode nvarchar(10) NULL," &
                          "LastChallanNo nvarchar(10) NULL," &
                          "LastDateOfDeposit nvarchar(20) NULL," &
                          "ChallanDate nvarchar(20) NULL," &
                          "ChequeNo nvarchar(50) NULL," &
                          "ChequeDate nvarchar(20) NULL," &
                          "DrawanOnBank nvarchar(100) NULL," &
                          "ReceivingBank nvarchar(100) NULL," &
                          "FormType nvarchar(10) NULL ,PRIMARY KEY (`ChallanID`));"
                RunSql(strQuery)
            End If

        End If
exit_Handler:
        Exit Sub
' Shows the sub name with Err.Description and resumes at exit_Handler. It is reached only for
' errors raised before On Error Resume Next takes over.
err_Handler:
        MsgBox("Error at frmNonSalaryNonResidence : CheckTDSComputationChallanTable " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume exit_Handler
    End Sub

End Class
