' Fills the return period dates from the chosen quarter and financial year, loads the receipt and
' acknowledgement numbers of the filed original return, and creates the Form 16A tables with their
' annexure and payment summary tables. Every database step branches on blnIsMySql. On SQL Server
' the code first checks sys.Tables and creates a table only when no row comes back, while on MySQL
' it relies on CREATE TABLE IF NOT EXISTS. The quarter handler reads the financial year from
' frmAssesseeIndex.cboFY and reloads data only when blnFormLoad is False. Failures in the guarded
' routines show a message box and leave the routine early.
Imports System.Data.SqlClient
Imports System.Object
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports TPITTDSTools
Imports MySql.Data.MySqlClient

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits the financial-year text by position: the first four characters give the year for Q1
    ''' to Q3 and the last four give the year for Q4. With a year text shaped as YYYY-YYYY, Q2
    ''' yields 01-07 to 30-09 of the left year, and Q4 yields 01-01 to 31-03 of the right year.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        txtQuarter.Text = cboQuarter.Text
        Select Case cboQuarter.Text
            Case "Q1"
                mskPeriodFrom.Text = "01-04-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-06-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q2"
                mskPeriodFrom.Text = "01-07-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-09-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q3"
                mskPeriodFrom.Text = "01-10-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-12-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
            Case "Q4"
                mskPeriodFrom.Text = "01-01-" & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
            ' Any other quarter text, including an empty one, gives the whole-year span, from
            ' 01-04 of the left year to 31-03 of the right year.
            Case Else
                mskPeriodFrom.Text = "01-04-" & Strings.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Strings.Right(frmAssesseeIndex.cboFY.Text, 4)
        End Select
        ' While the form is loading, the three loads are skipped, so changing the combo's text
        ' during setup does not query the database for a half-built selection.
        If blnFormLoad = False Then
            PopulateAcknowledgement()
            LoadSavedList()
            LoadRegister()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the return row for this assessee, financial year and quarter whose status is
    ''' 'Original Return Filed', and copies its ReceiptNo and AckNo into the two text boxes, or
    ''' blanks both when nothing matches.
    ''' </summary>
    Private Sub PopulateAcknowledgement()
        On Error GoTo PopulateAcknowledgement_Error
        Dim strSQL As String
        Dim lstrAckNo As Integer = 0

        ' Neither radio button checked falls back to Form 26Q, the same query as the 26Q branch.
        ' The FY and quarter texts have single quotes doubled, but lblAssesseeNo.Text goes in
        ' unquoted and must be numeric text, or the query fails and the error handler shows its
        ' message.
        If rad26Q.Checked = True Then
            strSQL = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails " & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & _
                " And FY ='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And ReturnStatus ='Original Return Filed'" & _
                " And TDSForm ='Form 26Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        ElseIf rad27Q.Checked = True Then
            strSQL = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails " & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & _
                " And FY ='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' " & _
                " And TDSForm ='Form 27Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        Else
            strSQL = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails " & _
                " Where AssesseeNo = " & lblAssesseeNo.Text & _
                " And FY ='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' " & _
                " And TDSForm ='Form 26Q' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"
        End If
        ' Makes sure the shared connection is usable before either reader is opened on it.
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then

            Dim dr As SqlDataReader = GetReader(strSQL)

            ' Only the first matching row is used, even if several returns match. A NULL column
            ' becomes an empty string rather than the text of DBNull.
            If dr.Read() Then
                txtReceiptNumber.Text = IIf(IsDBNull(dr.Item("ReceiptNo")) = True, "", dr.Item("ReceiptNo")).ToString
                txtPRN.Text = IIf(IsDBNull(dr.Item("AckNo")) = True, "", dr.Item("AckNo")).ToString
            Else
                txtReceiptNumber.Text = ""
                txtPRN.Text = ""
            End If
            ' The reader is closed so that later commands can run on the same connection.
            dr.Close()

        Else

            Dim dr As MySqlDataReader = GetReaderMysql(strSQL)

            ' Mirrors the SQL Server branch with the MySQL reader, so the text boxes end up the
            ' same on either database.
            If dr.Read() Then
                txtReceiptNumber.Text = IIf(IsDBNull(dr.Item("ReceiptNo")) = True, "", dr.Item("ReceiptNo")).ToString
                txtPRN.Text = IIf(IsDBNull(dr.Item("AckNo")) = True, "", dr.Item("AckNo")).ToString
            Else
                txtReceiptNumber.Text = ""
                txtPRN.Text = ""
            End If
            dr.Close()
        End If


PopulateAcknowledgement_Resume:
        On Error GoTo 0
        Exit Sub

' Any failure above, such as a bad assessee number or a lost connection, shows the routine name
' and error text. Resume then jumps to the label that clears the handler and exits, leaving the
' text boxes as they were.
PopulateAcknowledgement_Error:
        MsgBox("Error at frmForm131_16A : PopulateAcknowledgement " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PopulateAcknowledgement_Resume
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub



    ''' <summary>
    ''' Makes sure TDS_Form16A exists, holding one row per certificate with the deductee details,
    ''' period, quarter, receipt number, tax totals and amount in words.
    ''' </summary>
    Private Sub CheckTableTDS_Form16A()
        On Error GoTo CheckTableTDS_Form16A_Error

        Dim strSQL As String
        Dim strTableName As String
        DataGateway.CheckDatabaseConnection()

        strTableName = "TDS_Form16A"

        ' Matches on the bare table name in sys.Tables, so a table of that name in any schema
        ' counts as existing. This query is built for both databases but run only on the SQL
        ' Server path.
        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then

            Dim dr As SqlDataReader = GetReader(strSQL)

            ' A returned row means the table is present and nothing is changed; the CREATE runs
            ' only when the lookup is empty.
            If dr.HasRows = True Then
                dr.Close()

            Else
                dr.Close()
                ' Unlike the MySQL version, this layout has no ID column; AddPrimaryKey adds the
                ' identity key afterwards.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[CertificateID] [bigint] NULL," & _
                    "[AutoCertificateNumber] [nvarchar](50) NULL," & _
                    "[CertificateNumber] [nvarchar](50) NULL," & _
                    "[CertificateStatus] [nvarchar](50) NULL," & _
                    "[CertificateGeneratedFrom] [nvarchar](50) NULL," & _
                    "[GenerationType] [nvarchar](50) NULL," & _
                    "[MonthlyCertificate] [tinyint] NULL," & _
                    "[AsPerName] [tinyint] NULL," & _
                    "[AsPerPAN] [tinyint] NULL," & _
                    "[DeducteeName] [nvarchar](200) NULL," & _
                    "[DeducteeAddress] [nvarchar](max) NULL," & _
                    "[DeducteePAN] [nvarchar](50) NULL," & _
                    "[PeriodFrom] [nvarchar](50) NULL," & _
                    "[PeriodTo] [nvarchar](50) NULL," & _
                    "[Quarter] [nvarchar](10) NULL," & _
                    "[ReceiptNumber] [nvarchar](50) NULL," & _
                    "[TotalTaxDeducted] [float] NULL," & _
                    "[TotalTaxDeposited] [float] NULL," & _
                    "[FormPlace] [nvarchar](50) NULL," & _
                    "[FormDate] [nvarchar](50) NULL," & _
                    "[Branch] [nvarchar](50) NULL," & _
                    "[AmtToWord] [nvarchar](max) NULL," & _
                    "[LastUpdatedOn] [nvarchar](50) NULL" & _
                    ") ON [PRIMARY]"
                RunSql(strSQL)
                dr.Close()
            End If
        Else

            ' The MySQL layout keeps the same columns but caps DeducteeAddress and AmtToWord at
            ' 500 characters where SQL Server uses max. It uses Double for the tax totals and
            ' builds the auto-increment ID primary key into the table.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "AssesseeNo bigint NULL," & _
                "AY nvarchar(50) NULL," & _
                "CertificateID bigint NULL," & _
                "AutoCertificateNumber nvarchar(50) NULL," & _
                "CertificateNumber nvarchar(50) NULL," & _
                "CertificateStatus nvarchar(50) NULL," & _
                "CertificateGeneratedFrom nvarchar(50) NULL," & _
                "GenerationType nvarchar(50) NULL," & _
                "MonthlyCertificate tinyint NULL," & _
                "AsPerName tinyint NULL," & _
                "AsPerPAN tinyint NULL," & _
                "DeducteeName nvarchar(200) NULL," & _
                "DeducteeAddress nvarchar(500) NULL," & _
                "DeducteePAN nvarchar(50) NULL," & _
                "PeriodFrom nvarchar(50) NULL," & _
                "PeriodTo nvarchar(50) NULL," & _
                "Quarter nvarchar(10) NULL," & _
                "ReceiptNumber nvarchar(50) NULL," & _
                "TotalTaxDeducted Double NULL," & _
                "TotalTaxDeposited Double NULL," & _
                "FormPlace nvarchar(50) NULL," & _
                "FormDate nvarchar(50) NULL," & _
                "Branch nvarchar(50) NULL," & _
                "AmtToWord nvarchar(500) NULL," & _
                "LastUpdatedOn nvarchar(50) NULL," & _
                "ID bigint NOT NULL AUTO_INCREMENT ,PRIMARY KEY (`ID`)" & _
                ")"
            RunSql(strSQL)
        End If

CheckTableTDS_Form16A_Resume:
        On Error GoTo 0
        Exit Sub

CheckTableTDS_Form16A_Error:

        ' A failed check or CREATE leaves the table as it was, shows the message, and returns to
        ' the caller without rethrowing.
        MsgBox("Error at frmForm131_16A: CheckTableTDS_Form16A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CheckTableTDS_Form16A_Resume
    End Sub

    ''' <summary>
    ''' Adds an identity ID column to TDS_Form16A and makes it the primary key. On SQL Server it uses
    ''' cnTPTDS directly and does not call CheckDatabaseConnection. On Error Resume Next lets each
    ''' ALTER fail on its own without stopping the next one or showing a message, so calling this
    ''' again on a table that already has the key passes silently. On MySQL it keys a table made
    ''' before the CREATE held the ID; RunSql passes over the duplicate column of a keyed table.
    ''' </summary>
    Private Sub AddPrimaryKey()
        On Error Resume Next
        If blnIsMySql = False Then

            Dim cmdToExecute As SqlCommand = New SqlCommand
            Dim strToExecute As String

            ' Adding an identity column to a table that already has rows numbers those rows from 1
            ' upward in steps of 1.
            strToExecute = "Alter Table [TDS_Form16A] Add [ID] [bigint] IDENTITY(1,1) NOT NULL"
            cmdToExecute = New SqlCommand(strToExecute, cnTPTDS)
            ' A timeout of 0 lets the ALTER wait without limit, since rebuilding a large table can
            ' take longer than the default.
            cmdToExecute.CommandTimeout = 0
            cmdToExecute.ExecuteNonQuery()
            cmdToExecute = Nothing

            ' The key is built on the ID column made in the previous statement, so the two must
            ' run in this order on the same connection.
            strToExecute = "Alter Table [TDS_Form16A] Add Primary Key(ID)"
            cmdToExecute = New SqlCommand(strToExecute, cnTPTDS)
            cmdToExecute.CommandTimeout = 0
            cmdToExecute.ExecuteNonQuery()
            cmdToExecute = Nothing
        Else
            ' Adds the column and the key in a single statement, so on MySQL either both take
            ' effect or the statement fails as a whole.
            RunSql("Alter table TDS_Form16A Add COLUMN ID bigint NOT NULL AUTO_INCREMENT ,ADD PRIMARY KEY (`ID`)")
        End If


    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form16A_AnnexureI exists; its rows tie to a certificate through AssesseeNo,
    ''' AY, Quarter and CertificateID and carry the 24G receipt, DDO sequence number and deposit
    ''' date.
    ''' </summary>
    Private Sub CheckTableTDS_Form16A_AnnexureI()
        On Error GoTo CheckTableTDS_Form16A_AnnexureI_Error

        Dim strSQL As String
        Dim strTableName As String

        DataGateway.CheckDatabaseConnection()

        strTableName = "TDS_Form16A_AnnexureI"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then

            Dim dr As SqlDataReader = GetReader(strSQL)

            ' An existing table is left untouched, so new columns added to this layout later never
            ' reach databases that already have the table.
            If dr.HasRows = True Then
                dr.Close()

            Else
                dr.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[Quarter] [nvarchar](50) NULL," & _
                    "[CertificateID] [bigint] NULL," & _
                    "[TotalTaxDeposited] [float] NULL," & _
                    "[ReceiptNoOf24G] [nvarchar](50) NULL," & _
                    "[DDOSequenceNo] [nvarchar](50) NULL," & _
                    "[DateOfDeposit] [nvarchar](50) NULL," & _
                    "[MatchStatus] [nvarchar](50) NULL" & _
                    ") ON [PRIMARY]"
                RunSql(strSQL)
                dr.Close()
            End If
        Else
            ' The MySQL form matches the SQL Server columns, with Double in place of float, and
            ' neither version has a primary key.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "AssesseeNo bigint NULL," & _
                "AY nvarchar(50) NULL," & _
                "Quarter nvarchar(50) NULL," & _
                "CertificateID bigint NULL," & _
                "TotalTaxDeposited Double NULL," & _
                "ReceiptNoOf24G nvarchar(50) NULL," & _
                "DDOSequenceNo nvarchar(50) NULL," & _
                "DateOfDeposit nvarchar(50) NULL," & _
                "MatchStatus nvarchar(50) NULL" & _
                ")"
            RunSql(strSQL)

        End If

CheckTableTDS_Form16A_AnnexureI_Resume:
        On Error GoTo 0
        Exit Sub

CheckTableTDS_Form16A_AnnexureI_Error:

        ' Shows the failing routine and the error, then exits without creating the table.
        MsgBox("Error at frmForm131_16A: CheckTableTDS_Form16A_AnnexureI " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CheckTableTDS_Form16A_AnnexureI_Resume
    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form16A_AnnexureII exists; its rows link to a certificate the same way and
    ''' hold the bank branch code, deposit date and challan serial number.
    ''' </summary>
    Private Sub CheckTableTDS_Form16A_AnnexureII()
        On Error GoTo CheckTableTDS_Form16A_AnnexureII_Error

        Dim strSQL As String
        Dim strTableName As String

        DataGateway.CheckDatabaseConnection()

        strTableName = "TDS_Form16A_AnnexureII"

        strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
        If blnIsMySql = False Then

            Dim dr As SqlDataReader = GetReader(strSQL)

            ' The table is created only when the sys.Tables lookup returns no row.
            If dr.HasRows = True Then
                dr.Close()

            Else
                dr.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[Quarter] [nvarchar](10) NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[CertificateID] [bigint] NULL," & _
                    "[TotalTaxDeposited] [float] NULL," & _
                    "[BankBranchCode] [nvarchar](50) NULL," & _
                    "[DateOfDeposit] [nvarchar](50) NULL," & _
                    "[ChallanSerialNo] [nvarchar](50) NULL," & _
                    "[MatchStatus] [nvarchar](50) NULL" & _
                    ") ON [PRIMARY]"
                RunSql(strSQL)
                dr.Close()
            End If
        Else

            ' Here Quarter is 10 characters wide, while AnnexureI declares it as 50; both
            ' databases keep that width.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "AssesseeNo bigint NULL," & _
                "Quarter nvarchar(10) NULL," & _
                "AY nvarchar(50) NULL," & _
                "CertificateID bigint NULL," & _
                "TotalTaxDeposited Double NULL," & _
                "BankBranchCode nvarchar(50) NULL," & _
                "DateOfDeposit nvarchar(50) NULL," & _
                "ChallanSerialNo nvarchar(50) NULL," & _
                "MatchStatus nvarchar(50) NULL" & _
                ")"
            RunSql(strSQL)
        End If

CheckTableTDS_Form16A_AnnexureII_Resume:
        On Error GoTo 0
        Exit Sub

CheckTableTDS_Form16A_AnnexureII_Error:

        ' Reports the error and leaves through the resume label, which clears the handler.
        MsgBox("Error at frmForm131_16A: CheckTableTDS_Form16A_AnnexureII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CheckTableTDS_Form16A_AnnexureII_Resume

    End Sub

    ''' <summary>
    ''' Makes sure TDS_Form16A_PaymentSummary exists, with one row per payment listed on a
    ''' certificate: amount, nature of payment, section code and payment date.
    ''' </summary>
    Private Sub CheckTableTDS_Form16A_PaymentSummary()
        On Error GoTo CheckTableTDS_Form16A_PaymentSummary_Error

        Dim strSQL As String
        Dim strTableName As String

        DataGateway.CheckDatabaseConnection()

        strTableName = "TDS_Form16A_PaymentSummary"
        If blnIsMySql = False Then


            ' Here the sys.Tables query is built inside the SQL Server branch, since only that
            ' branch uses it.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlDataReader = GetReader(strSQL)

            If dr.HasRows = True Then
                dr.Close()

            Else
                dr.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[Quarter] [nvarchar](10) NULL," & _
                    "[CertificateID] [bigint] NULL," & _
                    "[AmountPaid] [float] NULL," & _
                    "[NatureOfPayment] [nvarchar](max) NULL," & _
                    "[SectionCode] [nvarchar](50) NULL," & _
                    "[DateOfPayment] [nvarchar](50) NULL" & _
                    ") ON [PRIMARY]"
                RunSql(strSQL)
                dr.Close()
            End If
        Else

            ' NatureOfPayment is capped at 500 characters on MySQL, against max on SQL Server, so
            ' longer text that fits on one database can fail on the other.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                "AssesseeNo bigint NULL," & _
                "AY nvarchar(50) NULL," & _
                "Quarter nvarchar(10) NULL," & _
                "CertificateID bigint NULL," & _
                "AmountPaid Double NULL," & _
                "NatureOfPayment nvarchar(500) NULL," & _
                "SectionCode nvarchar(50) NULL," & _
                "DateOfPayment nvarchar(50) NULL" & _
                ")"
            RunSql(strSQL)

        End If

CheckTableTDS_Form16A_PaymentSummary_Resume:
        On Error GoTo 0
        Exit Sub

CheckTableTDS_Form16A_PaymentSummary_Error:
        ' On failure the message names this routine, and the table stays as it was before the
        ' call.
        MsgBox("Error at frmForm131_16A: CheckTableTDS_Form16A_PaymentSummary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume CheckTableTDS_Form16A_PaymentSummary_Resume
    End Sub

End Class
