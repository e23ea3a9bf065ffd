' Fills the form's return period and acknowledgement details from the selected quarter and
' financial year, and makes sure the four Form 27D tables exist on SQL Server or MySQL. Choosing a
' quarter sets the period dates from frmAssesseeIndex.cboFY. Unless blnFormLoad is set, it then
' refreshes the receipt and acknowledgement numbers, the saved list and the register. The table
' checks share the blnIsMySql switch and the cnTPTDS connection: SQL Server looks the table up in
' sys.Tables, while MySQL relies on CREATE TABLE IF NOT EXISTS. Errors are reported in a message
' box and end the routine rather than propagating.
#Region "Imports"
Imports System.Data
Imports System.Data.SqlClient
#End Region

Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form


#Region "Form Controls Code"

    ''' <summary>
    ''' Mirrors the chosen quarter into txtQuarter, derives the period dates, then reloads dependent
    ''' data only once the form has finished loading.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged

        txtQuarter.Text = cboQuarter.Text

        ' The start year is the first four characters of the FY text and the end year the last
        ' four, so for an FY text of 2023-2024, Q1 gives 01-04-2023 to 30-06-2023.
        Select Case cboQuarter.Text
            Case "Q1"
                mskPeriodFrom.Text = "01-04-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-06-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)

            Case "Q2"
                mskPeriodFrom.Text = "01-07-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "30-09-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)

            Case "Q3"
                mskPeriodFrom.Text = "01-10-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-12-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)

            Case "Q4"
                ' Q4 falls in January to March of the closing year, so it takes the right-hand
                ' four characters: with 2023-2024 it gives 01-01-2024 to 31-03-2024.
                mskPeriodFrom.Text = "01-01-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)

            Case Else
                ' Any other text, including an empty selection, spans the whole year from 01-04 of
                ' the start year to 31-03 of the end year.
                mskPeriodFrom.Text = "01-04-" & Microsoft.VisualBasic.Left(frmAssesseeIndex.cboFY.Text, 4)
                mskPeriodTo.Text = "31-03-" & Microsoft.VisualBasic.Right(frmAssesseeIndex.cboFY.Text, 4)

        End Select


        ' While the form is loading, setting the quarter only fills the dates, so the database
        ' lookups below are not run early.
        If blnFormLoad = True Then Exit Sub

        PopulateAcknowledgement()
        LoadSavedList()
        LoadRegister()
    End Sub

    ''' <summary>
    ''' Looks up the filed original Form 27EQ return for this assessee, FY and quarter, and copies
    ''' its receipt and acknowledgement numbers into the form.
    ''' </summary>
    Private Sub PopulateAcknowledgement()
        On Error GoTo ErrPart

        Dim intNAckState As Integer = 0
        Dim strSQL As String

        ' Single quotes in the FY and quarter are doubled so they stay inside the SQL literals.
        ' Val turns a non-numeric assessee number into 0.
        strSQL = "Select Quarter, AckNo, ReceiptNo from TDS_ReturnDetails  Where AssesseeNo = " & Val(lblAssesseeNo.Text) &
            " And FY ='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And ReturnStatus = 'Original Return Filed' And TDSForm ='Form 27EQ' And Quarter = '" & Replace(cboQuarter.Text, "'", "''") & "'"


        Dim dtReturnDetails As DataTable

        dtReturnDetails = Connect.GetTable(strSQL)
        ' Only the first matching row is used if several returns match.
        If dtReturnDetails.Rows.Count > 0 Then
            'if return filed get  receipt no and acknowledgement no
            txtReceiptNumber.Text = dtReturnDetails.Rows(0).Item("ReceiptNo").ToString
            txtPRN.Text = dtReturnDetails.Rows(0).Item("AckNo").ToString
        Else
            ' With no filed return, both fields are blanked so values from a previous quarter do
            ' not remain.
            txtReceiptNumber.Text = ""
            txtPRN.Text = ""
        End If

ExitPart:
        Exit Sub
' Any failure in the query shows the error and leaves the text boxes as they were.
ErrPart:
        MsgBox("Error at frmForm133_27D : PopulateAcknowledgement " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


#End Region


#Region "Database Code"
    ''' <summary>
    ''' Ensures TDS_Form27D exists. An existing table is given an ID key column; a missing table is
    ''' created with the listed columns only.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D()
        On Error GoTo ErrPart
        'modified schema of table TDS_From27D
        Dim strSQL As String
        Dim strTableName As String = "TDS_Form27D"
        If blnIsMySql = False Then
            Call CheckDatabaseConnection()

            ' Any row returned from sys.Tables means a table of that name is already present.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim dataReader As SqlDataReader
            Dim command As SqlCommand = New SqlCommand(strSQL, cnTPTDS)
            dataReader = command.ExecuteReader()

            If dataReader.HasRows = True Then
                ' The reader has to be closed before another command can run on the same
                ' connection.
                dataReader.Close()
                ' From here on, errors are skipped rather than sent to ErrPart. Adding an ID
                ' column that already exists fails harmlessly, so every call can repeat the ALTER.
                On Error Resume Next        ' igore error 
                strSQL = "Alter table [" & strTableName & "] Add " &
                "[ID] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED"
                command = New SqlCommand(strSQL, cnTPTDS)
                command.ExecuteNonQuery()
            Else
                dataReader.Close()
                ' The new table has no ID column. That column is added by the exists branch on a
                ' later call.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
        "[AssesseeNo] [bigint] NULL," &
        "[AY] [nvarchar](50) NULL," &
        "[CertificateID] [bigint] NULL," &
        "[AutoCertificateNumber] [nvarchar](50) NULL," &
        "[CertificateNumber] [nvarchar](50) NULL," &
        "[CertificateStatus] [nvarchar](50) NULL," &
         "[CertificateGeneratedFrom] [nvarchar](50) NULL," &
        "[GenerationType] [nvarchar](50) NULL," &
        "[MonthlyCertificate] [tinyint] NULL," &
        "[AsPerName] [tinyint] NULL," &
        "[AsPerPAN] [tinyint] NULL," &
        "[DeducteeName] [nvarchar](200) NULL," &
        "[DeducteeAddress] [nvarchar](max) NULL," &
        "[DeducteePAN] [nvarchar](50) NULL," &
        "[PeriodFrom] [nvarchar](50) NULL," &
        "[PeriodTo] [nvarchar](50) NULL," &
        "[Quarter] [nvarchar](10) NULL," &
        "[ReceiptNumber] [nvarchar](50) NULL," &
        "[TotalTaxDeducted] [float] NULL," &
        "[TotalTaxDeposited] [float] NULL," &
        "[FormPlace] [nvarchar](50) NULL," &
        "[FormDate] [nvarchar](50) NULL," &
        "[Branch] [nvarchar](50) NULL," &
        "[AmtToWord] [nvarchar](max) NULL," &
        "[LastUpdatedOn] [nvarchar](50) NULL" &
        ") ON [PRIMARY]"
                command = New SqlCommand(strSQL, cnTPTDS)
                command.ExecuteNonQuery()
                dataReader.Close()
            End If

        Else
            ' On MySQL the table is searched in information_schema for the configured database
            ' name.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            ' A non-empty result from Getsqlvalue is taken to mean the table exists.
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                ' The ALTER adding an AUTO_INCREMENT primary key fails once ID is present. Resume
                ' Next ignores that failure, so repeated calls are harmless.
                On Error Resume Next        ' ignore error
                strSQL = "Alter table " & strTableName & " Add " &
                "COLUMN ID bigint NOT NULL AUTO_INCREMENT ,ADD PRIMARY KEY (`ID`) "
                RunSql(strSQL)
            Else
                ' Mirrors the SQL Server columns, using Double for float and nvarchar(1000) in
                ' place of nvarchar(max).
                strSQL = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NULL,AY nvarchar(50) NULL,CertificateID bigint NULL," &
                "AutoCertificateNumber nvarchar(50) NULL,CertificateNumber nvarchar(50) NULL,CertificateStatus nvarchar(50) NULL," &
                "CertificateGeneratedFrom nvarchar(50) NULL,GenerationType nvarchar(50) NULL,MonthlyCertificate tinyint NULL," &
                "AsPerName tinyint NULL,AsPerPAN tinyint NULL,DeducteeName nvarchar(200) NULL,DeducteeAddress nvarchar(1000) NULL," &
                "DeducteePAN nvarchar(50) NULL,PeriodFrom nvarchar(50) NULL,PeriodTo nvarchar(50) NULL,Quarter nvarchar(10) NULL," &
                "ReceiptNumber nvarchar(50) NULL,TotalTaxDeducted Double NULL,TotalTaxDeposited Double NULL,FormPlace nvarchar(50) NULL," &
                "FormDate nvarchar(50) NULL,Branch nvarchar(50) NULL,AmtToWord nvarchar(1000) NULL,LastUpdatedOn nvarchar(50) NULL" &
                ")"
                RunSql(strSQL)
            End If
        End If


ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D: CheckTableTDS_Form27D " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub CheckTableTDS_Form27D_AnnexureI()
        On Error GoTo ErrPart
        'table created newly  for annexure 1 detail
        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String = "TDS_Form27D_AnnexureI"

        If blnIsMySql = False Then


            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim dataReader As SqlDataReader
            Dim command As SqlCommand = New SqlCommand(strSQL, cnTPTDS)
            dataReader = command.ExecuteReader()

            If dataReader.HasRows = True Then
                dataReader.Close()
            Else
                dataReader.Close()
                strSQL = "Create TABLE [dbo].[TDS_Form27D_AnnexureI](" &
             "[AssesseeNo] [bigint] NULL," &
             "[AY] [nvarchar](50) NULL," &
             "[Quarter] [nvarchar](50) NULL," &
             "[CertificateID] [bigint] NULL," &
             "[TotalTaxDeposited] [float] NULL," &
             "[ReceiptNoOf24G] [nvarchar](50) NULL," &
             "[DDOSequenceNo] [nvarchar](50) NULL," &
             "[DateOfDeposit] [nvarchar](50) NULL," &
             "[MatchStatus] [nvarchar](50) NULL" &
             ") ON [PRIMARY]"
                command = New SqlCommand(strSQL, cnTPTDS)

                command.ExecuteNonQuery()
                dataReader.Close()
            End If
        Else
            ' IF NOT EXISTS makes this safe to run on every call, so no separate existence check
            ' is needed on MySQL.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(
             AssesseeNo bigint NULL,
             AY nvarchar(50) NULL,
             Quarter nvarchar(50) NULL,
             CertificateID bigint NULL,
             TotalTaxDeposited Double NULL,
             ReceiptNoOf24G nvarchar(50) NULL,
             DDOSequenceNo nvarchar(50) NULL,
             DateOfDeposit nvarchar(50) NULL,
             MatchStatus nvarchar(50) NULL
           )"

            RunSql(strSQL)
        End If

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D: CheckTableTDS_Form27D_AnnexureI " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Creates the Annexure II table (bank branch, challan serial and deposit match rows) when it
    ''' is missing. An existing table is not altered.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D_AnnexureII()
        On Error GoTo ErrPart
        'table created newly  for annexure ii detail

        Dim strSQL As String
        Dim strTableName As String = "TDS_Form27D_AnnexureII"

        If blnIsMySql = False Then


            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim dataReader As SqlDataReader
            ' No CheckDatabaseConnection call is made here, so cnTPTDS must already be open when
            ' this runs.
            Dim command As SqlCommand = New SqlCommand(strSQL, cnTPTDS)
            dataReader = command.ExecuteReader()

            If dataReader.HasRows = True Then
                dataReader.Close()
            Else
                dataReader.Close()
                strSQL = "Create TABLE [dbo].[TDS_Form27D_AnnexureII](" &
     "[AssesseeNo] [bigint] NULL," &
     "[Quarter] [nvarchar](10) NULL," &
     "[AY] [nvarchar](50) NULL," &
     "[CertificateID] [bigint] NULL," &
     "[TotalTaxDeposited] [float] NULL," &
     "[BankBranchCode] [nvarchar](50) NULL," &
     "[DateOfDeposit] [nvarchar](50) NULL," &
     "[ChallanSerialNo] [nvarchar](50) NULL," &
     "[MatchStatus] [nvarchar](50) NULL" &
     ") ON [PRIMARY]"
                command = New SqlCommand(strSQL, cnTPTDS)

                command.ExecuteNonQuery()
                dataReader.Close()
            End If
        Else
            ' IF NOT EXISTS lets MySQL skip creation when the table is already present.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(
             AssesseeNo bigint NULL,
             Quarter nvarchar(10) NULL,
             AY nvarchar(50) NULL,
             CertificateID bigint NULL,
             TotalTaxDeposited Double NULL,
             BankBranchCode nvarchar(50) NULL,
             DateOfDeposit nvarchar(50) NULL,
             ChallanSerialNo nvarchar(50) NULL,
             MatchStatus nvarchar(50) NULL
           )"

            RunSql(strSQL)
        End If

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frmForm133_27D: CheckTableTDS_Form27D_AnnexureII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Creates the payment summary table holding amount, nature, section code and date of each
    ''' payment per certificate.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D_PaymentSummary()
        On Error GoTo ErrPart

        Dim strSQL As String
        Dim strTableName As String = "TDS_Form27D_PaymentSummary"
        If blnIsMySql = False Then
            Call CheckDatabaseConnection()

            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim dataReader As SqlDataReader
            Dim command As SqlCommand = New SqlCommand(strSQL, cnTPTDS)
            dataReader = command.ExecuteReader()

            ' An existing table is kept as is; this routine never alters columns.
            If dataReader.HasRows = True Then
                dataReader.Close()

            Else
                dataReader.Close()

                strSQL = "Create TABLE [dbo].[TDS_Form27D_PaymentSummary](" &
             "[AssesseeNo] [bigint] NULL," &
             "[AY] [nvarchar](50) NULL," &
             "[Quarter] [nvarchar](10) NULL," &
             "[CertificateID] [bigint] NULL," &
             "[AmountPaid] [float] NULL," &
             "[NatureOfPayment] [nvarchar](max) NULL," &
             "[SectionCode] [nvarchar](50) NULL," &
             "[DateOfPayment] [nvarchar](50) NULL" &
             ") ON [PRIMARY]"
                command = New SqlCommand(strSQL, cnTPTDS)

                command.ExecuteNonQuery()
                dataReader.Close()

            End If
        Else
            ' NatureOfPayment is limited to 100 characters here, whereas SQL Server uses
            ' nvarchar(max), so longer text fits only on SQL Server.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NULL,
             AY nvarchar(50) NULL,
             Quarter nvarchar(10) NULL,
             CertificateID bigint NULL,
             AmountPaid Double NULL,
             NatureOfPayment nvarchar(100) NULL,
             SectionCode nvarchar(50) NULL,
             DateOfPayment nvarchar(50) NULL
           )"
            RunSql(strSQL)
        End If

ExitPart:
        Exit Sub
ErrPart:
        ' Reports the failure and exits, so the caller continues whether or not the table was
        ' created.
        MsgBox("Error at frmForm133_27D: CheckTableTDS_Form27D_PaymentSummary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub


#End Region
End Class
