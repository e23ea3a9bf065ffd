' Splits a computed TDS total into base tax, surcharge and cess in the entry spread, and
' recalculates it as the user edits cells. It also routes Enter and Tab between entry cells, runs
' a Y/N save prompt, and switches the correction-return fields on and off. It also makes sure the
' database tables it needs exist and have their newer columns, on either SQL Server or MySQL.
' Edits reach CalculateTDSRounded or CalculateTDS through sprEntry_EditChange. The key handler on
' cell (1,5) opens the prompt, and txtSave_KeyDown closes it. The code shares the sprEntry_Sheet1
' cells, lblFY.Text (which picks the rates and names the per-year table) and the flags
' blnShowTransaction, blnFormLoad and blnIsMySql.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices
Imports mshtml
Imports System.Data.OleDb
Imports System.Xml.XPath

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the amount from (4,1), the deductee status from (2,5) and the label in (4,2). It
    ''' writes the whole-unit total to (0,5), then base tax to (3,3), surcharge to (4,3) and cess to
    ''' (5,3). Only the status "Foreign Company" gets a split backed out of the total. Every other
    ''' status keeps the whole total as base, with surcharge and cess set to 0.
    ''' </summary>
    Private Sub CalculateTDSRounded()
        Dim dblSurchTaxes As Double
        ' Any runtime error shows a message and leaves. Cells already written before the error
        ' keep their new values, so the sheet can be left partly updated.
        On Error GoTo Err_Handler
        Dim dblAmtIT As Double, dblTaxRate As Double, dblTotalTax As Double, dblBaseTax As Double

        Dim strCompanyStatus As String
        strCompanyStatus = sprEntry_Sheet1.Cells(2, 5).Text

        ' Val returns 0 for empty or non-numeric text, so a blank amount makes every written cell
        ' 0.
        dblAmtIT = Val(sprEntry_Sheet1.Cells(4, 1).Value)
        ' A rate typed into (0,3) takes precedence over the rate in (5,1). The rate is used as a
        ' percentage: amount 10000 at rate 10 gives 1000.
        If sprEntry_Sheet1.Cells(0, 3).Text <> "" Then
            dblTaxRate = Val(sprEntry_Sheet1.Cells(0, 3).Value)
        Else
            dblTaxRate = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        End If

        ' Only the label "Surcharge" gives foreign deductees a 2% surcharge. Any other label
        ' leaves the surcharge at 0 and splits the total into base and cess only.
        If sprEntry_Sheet1.Cells(4, 2).Text.Trim = "Surcharge" Then
            sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
            dblTotalTax = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
            ' Surcharge and cess are set to 0 for non-foreign statuses, so no values from an
            ' earlier foreign calculation stay in those cells.
            If strCompanyStatus <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotalTax, 0)

                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                If strCompanyStatus = "Foreign Company" Then
                    ' The financial years are compared as text. With labels of the same
                    ' "yyyy-yyyy" shape, later years sort after earlier ones, so "2019-2020" takes
                    ' this 4% branch and "2017-2018" takes the 3% branch.
                    If lblFY.Text >= "2018-2019" Then
                        ' 106.08 is 1.02 × 1.04 × 100. Dividing by it and multiplying by 100 backs
                        ' the base out of a total that holds a 2% surcharge on the base and a 4%
                        ' cess on base plus surcharge.
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblTotalTax / 106.08) * 100), 0)
                        ' The base is recomputed with the same rounding as the cell, so the
                        ' variable and (3,3) always agree for the checks below.
                        dblBaseTax = Math.Round(((dblTotalTax / 106.08) * 100), 0)
                        sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblBaseTax * (2 / 100), 0)
                        ' The surcharge is kept in whole units, as the cell shows it, for the
                        ' cess and the balancing check below. Example: base 943 gives 19.
                        dblSurchTaxes = Math.Round(dblBaseTax * (2 / 100), 0)
                        ' Rounding each part separately can leave the parts a rupee away from
                        ' the total. Only then is the cess adjusted.
                        If dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)) <> dblTotalTax Then
                            ' When base + surcharge + rounded cess comes out above the total, the
                            ' excess is taken off the cess so the three parts add up to the total.
                            ' Example: total 1001 gives base 944, surcharge 19 and cess 39,
                            ' which sum to 1002, so the cess becomes 38.
                            If dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)) >= dblTotalTax Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0) - ((dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0))) - dblTotalTax)
                            Else
                                ' When the sum falls short, the shortfall is added to the cess
                                ' instead. In both branches the cess ends up as total − base −
                                ' surcharge.
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0) + (dblTotalTax - (dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0))))
                            End If
                        Else
                            ' The sum already matches the total, so the plain rounded cess is
                            ' written.
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)
                        End If
                    Else
                        ' Years before "2018-2019" use 105.06 as the divisor and 3% for the cess.
                        ' Otherwise the steps match the branch above.
                        sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(((dblTotalTax / 105.06) * 100), 0)
                        ' 105.06 is 1.02 × 1.03 × 100. Example: total 1000 gives 1000/105.06×100 =
                        ' 951.84, so the base is 952. The surcharge is 19.04, rounded to 19, and
                        ' the cess is 971 × 3% = 29.13, rounded to 29. These sum to exactly 1000,
                        ' so the cess is written unchanged.
                        dblBaseTax = Math.Round(((dblTotalTax / 105.06) * 100), 0)
                        sprEntry_Sheet1.Cells(4, 3).Value = Math.Round(dblBaseTax * (2 / 100), 0)
                        dblSurchTaxes = Math.Round(dblBaseTax * (2 / 100), 0)
                        If dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)) <> dblTotalTax Then
                            If dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)) >= dblTotalTax Then
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0) - ((dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0))) - dblTotalTax)
                            Else
                                sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0) + (dblTotalTax - (dblBaseTax + dblSurchTaxes + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0))))
                            End If
                        Else
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)
                        End If
                    End If
                End If
            End If

        Else
            ' Without the "Surcharge" label, non-foreign deductees get the rounded total as base,
            ' with surcharge and cess set to 0.
            If strCompanyStatus <> "Foreign Company" Then
                sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
                dblTotalTax = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
                sprEntry_Sheet1.Cells(3, 3).Value = Math.Round(dblTotalTax, 0)
                dblBaseTax = Math.Round(dblTotalTax, 0)
                sprEntry_Sheet1.Cells(4, 3).Value = 0
                sprEntry_Sheet1.Cells(5, 3).Value = 0
            Else
                If lblFY.Text >= "2018-2019" Then
                    sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
                    ' The variable keeps two decimals while (0,5) holds the whole-unit rounding.
                    ' Example: 1040.4 shows as 1040 in the cell. The base is 1000.38, rounded to
                    ' 1000, and the rounded cess is 40. The sum of 1040 is short of 1040.4, so the
                    ' cess written is 40.4.
                    dblTotalTax = Math.Round(((dblAmtIT * dblTaxRate) / 100), 2) '1040
                    ' 104 is 100 plus the 4% cess. There is no surcharge in this split, so the
                    ' divisor has no 1.02 factor.
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTotalTax / 104) * 100, 0) '1000
                    dblBaseTax = Math.Round((dblTotalTax / 104) * 100, 0)  '1000
                    sprEntry_Sheet1.Cells(4, 3).Value = 0
                    ' dblSurchTaxes is never assigned on this path, so it stays 0. The check
                    ' compares base plus cess with the total, and the cess ends up as total − base
                    ' whenever they differ.
                    If dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)) <> dblTotalTax Then
                        If dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)) >= dblTotalTax Then
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0) - ((dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0))) - dblTotalTax)
                        Else
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0) + (dblTotalTax - (dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0))))
                        End If
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (4 / 100), 0)
                    End If
                Else
                    ' Years before "2018-2019" divide by 103 and use a 3% cess. Otherwise the
                    ' steps match the branch above.
                    sprEntry_Sheet1.Cells(0, 5).Value = Math.Round(((dblAmtIT * dblTaxRate) / 100), 0)
                    dblTotalTax = Math.Round(((dblAmtIT * dblTaxRate) / 100), 2) '1030
                    sprEntry_Sheet1.Cells(3, 3).Value = Math.Round((dblTotalTax / 103) * 100, 0) '1000
                    dblBaseTax = Math.Round((dblTotalTax / 103) * 100, 0)  '1000
                    sprEntry_Sheet1.Cells(4, 3).Value = 0
                    If dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)) <> dblTotalTax Then
                        If dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)) >= dblTotalTax Then
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0) - ((dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0))) - dblTotalTax)
                        Else
                            sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0) + (dblTotalTax - (dblBaseTax + (Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0))))
                        End If
                    Else
                        sprEntry_Sheet1.Cells(5, 3).Value = Math.Round((dblBaseTax + dblSurchTaxes) * (3 / 100), 0)
                    End If
                End If
            End If
        End If
Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("frmTDSTransactionEntry - CalculateTDSRounded -" & Err.Description)
        Resume Exit_Label
    End Sub

    ''' <summary>
    ''' Moves the active cell along a fixed path through the entry cells on Enter or Tab. On cell
    ''' (1,5) it opens the save prompt instead.
    ''' </summary>
    Private Sub sprEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEntry.KeyDown
        On Error GoTo Err_Handler
        Dim intRow As Integer
        ' Only Enter and Tab are rerouted. Any other key, or a row and column not listed below, is
        ' left to the spread.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Or e.KeyCode = System.Windows.Forms.Keys.Tab Then
            Select Case sprEntry_Sheet1.ActiveColumnIndex
                Case 1
                    intRow = sprEntry_Sheet1.ActiveRowIndex
                    Select Case intRow
                        ' In column 1, rows 0 and 1 step down one row, and row 4 jumps to the rate
                        ' cell at (0,3). Rows 2, 3 and 5 have no case here.
                        Case 0, 1
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                        Case 4
                            sprEntry_Sheet1.SetActiveCell(0, 3)
                    End Select
                Case 3
                    intRow = sprEntry_Sheet1.ActiveRowIndex
                    Select Case intRow
                        ' In column 3, rows 0, 3 and 4 step down one row, and rows 2 and 5 jump to
                        ' (1,5).
                        Case 0, 3, 4
                            sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                        Case 2, 5
                            sprEntry_Sheet1.SetActiveCell(1, 5)
                    End Select
                Case 5
                    intRow = sprEntry_Sheet1.ActiveRowIndex
                    Select Case intRow
                        ' Leaving (1,5) shows the prompt at a fixed position and size and disables
                        ' the spread. No further edits are possible until txtSave_KeyDown enables
                        ' it again.
                        Case 1
                            grpSaveTransaction.Visible = True
                            grpSaveTransaction.Left = 333
                            grpSaveTransaction.Top = 80
                            grpSaveTransaction.Width = 240
                            grpSaveTransaction.Height = 90
                            grpSaveTransaction.BringToFront()
                            sprEntry.Enabled = False
                            ' txtSave is cleared and given focus so that the next key press
                            ' reaches txtSave_KeyDown.
                            txtSave.Text = ""
                            grpSaveTransaction.Focus()
                            txtSave.Focus()
                    End Select
            End Select
        End If
Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : frmNonSalaryTDS_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    ''' <summary>
    ''' Recalculates or copies values as cells are edited. The cells that trigger a recalculation
    ''' are the ones CalculateTDSRounded reads, such as the amount at (4,1) and the rates at (5,1)
    ''' and (0,3).
    ''' </summary>
    Private Sub sprEntry_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.EditChange
        On Error GoTo Err_Handler
        ' While blnShowTransaction is True, edits do not copy values or recalculate.
        If blnShowTransaction = True Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 0
                        ' For "Original" returns only, the row 0 value of column 1 is copied into
                        ' row 1 before PopulateReasonCertificateNo runs.
                        If cboReturnType.Text = "Original" Then
                            sprEntry_Sheet1.Cells(1, e.Column).Text = sprEntry_Sheet1.Cells(0, e.Column).Text
                            PopulateReasonCertificateNo()
                        End If
                    Case 3, 4, 5
                        ' TaxPro_TDS.blnRoundTDS chooses between the whole-unit split in this file
                        ' and CalculateTDS.
                        If TaxPro_TDS.blnRoundTDS = True Then
                            CalculateTDSRounded()
                        Else
                            CalculateTDS()
                        End If
                End Select

            Case 3
                Select Case e.Row
                    Case 0, 1
                        If TaxPro_TDS.blnRoundTDS = True Then
                            CalculateTDSRounded()
                        Else
                            CalculateTDS()
                        End If
                    Case Else
                        Exit Sub
                End Select
        End Select
Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : sprEntry_EditChange " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    ''' <summary>
    ''' Answers the save prompt opened from sprEntry_KeyDown. Y saves through btnF5_Click, passing
    ''' on the same sender and key arguments. Y, N and Escape all hide the prompt and enable the
    ''' spread again.
    ''' </summary>
    Private Sub txtSave_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSave.KeyDown
        On Error GoTo Err_Handler
        If e.KeyCode = System.Windows.Forms.Keys.Y Then
            Call btnF5_Click(sender, e)
            ' The prompt is hidden only after btnF5_Click returns. If that call raises an error,
            ' the handler shows it and leaves the prompt open with the spread still disabled.
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True
        Else
            ' Any key other than Y, N or Escape leaves the prompt open and the spread disabled.
            If e.KeyCode = System.Windows.Forms.Keys.N Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
                grpSaveTransaction.Visible = False
                sprEntry.Enabled = True
            End If
        End If
Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : txtSave_KeyDown " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    Private Sub cboReturnType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboReturnType.SelectedIndexChanged
        On Error GoTo Err_Handler
        ' Changes made while the form is loading are ignored, so loading does not toggle fields or
        ' reload the data.
        If blnFormLoad = True Then Exit Sub
        ' "Original" hides the correction-only inputs: the original and previous receipt numbers,
        ' consolidated hash, updation mode, column 1 of the transaction sheet and column 2 of the
        ' challan sheet. It also shows the previous-period acknowledgement. Every other return
        ' type sets each of these controls to the opposite state.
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

        ' Deductor info, challans and transactions are reloaded after the fields are switched, in
        ' that order, for either return type.
        LoadDeductorInfo()
        LoadChallanDetails()
        LoadAllTransaction(False)

Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : cboReturnType_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    ''' <summary>
    ''' Makes sure the TDS_CustomizeSection table, holding an identity ID, an assessee number, a
    ''' section code and a form type, exists. On SQL Server it looks the table up first, and on
    ''' MySQL it relies on CREATE TABLE IF NOT EXISTS.
    ''' </summary>
    Private Sub CheckCustomizeSectionTable()
        Dim Sql As String
        Dim TabName As String
        On Error GoTo Err_Handler

        ' The connection is checked before any lookup or DDL is run.
        CheckDatabaseConnection()

        'Checking table Exist or not 
        TabName = "TDS_CustomizeSection"

        If Not blnIsMySql Then
            Sql = "Select * from sys.Tables where name ='" & TabName & "'"
            Dim sdrrTable As SqlDataReader = GetReader(Sql)
            ' When the table already exists, the reader is closed and the method leaves without
            ' changing anything.
            If sdrrTable.HasRows = True Then
                sdrrTable.Close()
                Exit Sub
            End If
            ' The reader is closed before the CREATE is run.
            sdrrTable.Close()

            Sql = "CREATE TABLE [dbo].[" & TabName & "]" & _
                "([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[SectionCode] [nvarchar](5) NULL," & _
                "[FormType] [nvarchar](10) NULL," & _
                "CONSTRAINT [PK_TDS_CustomizeSection] PRIMARY KEY CLUSTERED" & _
                "([ID] ASC)" & _
                "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSql(Sql)
        Else
            ' IF NOT EXISTS makes this statement a no-op when the table is present, so MySQL needs
            ' no separate lookup.
            Sql = "CREATE TABLE  IF NOT EXISTS " & TabName & "(" & _
                   "ID bigint NOT NULL AUTO_INCREMENT," & _
                   "AssesseeNo bigint NULL," & _
                   "SectionCode nvarchar(5) NULL," & _
                   "FormType nvarchar(10) NULL" & _
                   " ,PRIMARY KEY (`ID`));"
            RunSql(Sql)
        End If

Exit_Label:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmNonSalaryTDS : CheckCustomizeSectionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Label
    End Sub

    ''' <summary>
    ''' Makes sure the non-salary transaction table for the year in lblFY.Text exists. An existing
    ''' table gets the newer columns added to it, while a new one is created with all of them.
    ''' </summary>
    Public Sub CheckTDSNonSalaryTDSTransactionTable(Optional ByVal strTabName As String = "")
        Dim Sql As String
        Dim TabName As String
        On Error GoTo Err_Handler

        CheckDatabaseConnection()

        'Checking table Exist or not 
        TabName = "TDS_NonSalaryTDSTransaction_" & lblFY.Text

        If Not blnIsMySql Then
            Sql = "Select * from sys.Tables where name ='" & TabName & "'"
            Dim sdrrTable As SqlDataReader = GetReader(Sql)
            ' An existing table gets this ALTER list on every call, whether or not a column is
            ' already there. Each statement is run by its own RunSqlResumeNext call. The list adds
            ' the 194N amount columns and PANFlag and widens NatureOfPayment to 500 characters.
            If sdrrTable.HasRows = True Then
                sdrrTable.Close()

                Sql = "Alter Table [" & TabName & "] Add [AmtSec194N3Crore] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [AmtSec194NF20L3Crore] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [AmtSec194NFT3Crore] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [AmtSec194NF20L] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] alter column [NatureOfPayment] [nvarchar](500) NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [AmtSec194NF1Crore] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [AmtSec194N] [float] NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table [" & TabName & "] Add [PANFlag] [nvarchar](5) NULL"
                RunSqlResumeNext(Sql)
                Exit Sub
            End If
            sdrrTable.Close()

            ' A new table is created with every column the ALTER list adds, so both paths end with
            ' the same layout.
            Sql = "CREATE TABLE [dbo].[" & TabName & "]" & _
                "([ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[Quarter] [nvarchar](10) NULL," & _
                "[ReturnType] [nvarchar](10) NULL," & _
                "[UpdationMode] [nvarchar](10) NULL," & _
                "[DeducteeName] [nvarchar](150) NULL," & _
                "[PAN] [nvarchar](50) NULL," & _
                "[PaymentDate] [nvarchar](20) NULL," & _
                "[DeductionDate] [nvarchar](20) NULL," & _
                "[TDSSection] [nvarchar](10) NULL," & _
                "[Rate] [nvarchar](10) NULL," & _
                "[ManualRate] [nvarchar](10) NULL," & _
                "[AmountPaid] [float] NULL," & _
                "[TDS] [float] NULL," & _
                "[Surcharge] [float] NULL," & _
                "[EduCess] [float] NULL," & _
                "[TotalTDS] [float] NULL," & _
                "[AmtAfterTDS] [float] NULL," & _
                "[ReasonForDeduction] [nvarchar](10) NULL," & _
                "[CertNo] [nvarchar](20) NULL," & _
                "[ChallanStatus] [nvarchar](20) NULL," & _
                "[TagedChallanID] [bigint] NULL," & _
                "[DeducteeCode] [nvarchar](10) NULL," & _
                "[NatureOfPayment] [nvarchar](500) NULL," & _
                "[DeducteeStatus] [nvarchar](30) NULL," & _
                "[ResStatus] [nvarchar](20) NULL," & _
                "[LastDeducteeRefNo] [nvarchar](10) NULL," & _
                "[LastPAN] [nvarchar](20) NULL," & _
                "[LastTDS] [float] NULL," & _
                "[LastSurcharge] [float] NULL," & _
                "[LastEduCess] [float] NULL," & _
                "[LastTotalTDSDeducted] [float] NULL," & _
                "[LastTotalTDSDeposited] [float] NULL," & _
                "[DeducteeRecNo] [nvarchar](20) NULL," & _
                "[PANFlag] [nvarchar](5) NULL," & _
                "[Pancounter] [nvarchar](5) NULL," & _
                "[ReturnSecCode] [nvarchar](50) NULL," & _
                "[SurchargeApplicable] [tinyint] NULL," & _
                "[Branch] [nvarchar](50) NULL," & _
                "[AmtSec194N] [float] NULL," & _
                "[AmtSec194NF20L] [float] NULL," & _
                "[AmtSec194NF1Crore] [float] NULL," & _
                "[AmtSec194N3Crore] [float] NULL," & _
                "[AmtSec194NF20L3Crore] [float] NULL," & _
                "[AmtSec194NFT3Crore] [float] NULL," & _
                "CONSTRAINT [PK_" & TabName & "] PRIMARY KEY CLUSTERED " & _
                "([ID] ASC " & _
                " )" & _
                "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSqlResumeNext(Sql)
        Else
            ' On MySQL, existence is checked in information_schema, limited to the database named
            ' in strMySQLDBname.
            Sql = "SELECT Table_name from information_schema.tables " & _
                " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TabName & "' "
            Dim strRtn As String = Getsqlvalue(Sql, Nothing).ToString
            ' A non-empty result means the table exists. Columns are then added one statement at a
            ' time, as on SQL Server.
            If strRtn <> "" Then
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194N3Crore Double NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194NF20L3Crore Double NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194NFT3Crore Double NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` MODIFY COLUMN NatureOfPayment nvarchar(500) NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194NF20L Double NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194NF1Crore Double NULL"
                RunSqlResumeNext(Sql)
                Sql = "Alter Table `" & TabName & "` Add COLUMN AmtSec194N Double NULL"
                RunSqlResumeNext(Sql)
                Exit Sub
            Else
                ' Same columns as the SQL Server table, with Double in place of float and
                ' AUTO_INCREMENT in place of IDENTITY.
                Sql = "CREATE TABLE  IF NOT EXISTS `" & TabName & "`" & _
                        "(ID bigint NOT NULL AUTO_INCREMENT," & _
                        "AssesseeNo bigint NULL," & _
                        "Quarter nvarchar(10) NULL," & _
                        "ReturnType nvarchar(10) NULL," & _
                        "UpdationMode nvarchar(10) NULL," & _
                        "DeducteeName nvarchar(150) NULL," & _
                        "PAN nvarchar(50) NULL," & _
                        "PaymentDate nvarchar(20) NULL," & _
                        "DeductionDate nvarchar(20) NULL," & _
                        "TDSSection nvarchar(10) NULL," & _
                        "Rate nvarchar(10) NULL," & _
                        "ManualRate nvarchar(10) NULL," & _
                        "AmountPaid Double NULL," & _
                        "TDS Double NULL," & _
                        "Surcharge Double NULL," & _
                        "EduCess Double NULL," & _
                        "TotalTDS Double NULL," & _
                        "AmtAfterTDS Double NULL," & _
                        "ReasonForDeduction nvarchar(10) NULL," & _
                        "CertNo nvarchar(20) NULL," & _
                        "ChallanStatus nvarchar(20) NULL," & _
                        "TagedChallanID bigint NULL," & _
                        "DeducteeCode nvarchar(10) NULL," & _
                        "NatureOfPayment nvarchar(500) NULL," & _
                        "DeducteeStatus nvarchar(30) NULL," & _
                        "ResStatus nvarchar(20) NULL," & _
                        "LastDeducteeRefNo nvarchar(10) NULL," & _
                        "LastPAN nvarchar(20) NULL," & _
                        "LastTDS Double NULL," & _
                        "LastSurcharge Double NULL," & _
                        "LastEduCess Double NULL," & _
                        "LastTotalTDSDeducted Double NULL," & _
                        "LastTotalTDSDeposited Double NULL," & _
                        "DeducteeRecNo nvarchar(20) NULL," & _
                        "PANFlag nvarchar(5) NULL," & _
                        "Pancounter nvarchar(5) NULL," & _
                        "ReturnSecCode nvarchar(50) NULL," & _
                        "SurchargeApplicable tinyint NULL," & _
                        "Branch nvarchar(50) NULL," & _
                        "AmtSec194N Double NULL," & _
                        "AmtSec194NF20L Double NULL," & _
                        "AmtSec194NF1Crore Double NULL," & _
                        "AmtSec194N3Crore Double NULL," & _
                        "AmtSec194NF20L3Crore Double NULL," & _
                        "AmtSec194NFT3Crore Double NULL" & _
                        " ,PRIMARY KEY (`ID`));"
                RunSqlResumeNext(Sql)
            End If
        End If

Exit_Label:
        Exit Sub
Err_Handler:
        ' Errors here are dropped without any message, unlike the other handlers in this form.
        Resume Exit_Label
    End Sub

End Class
