' Creates the Form 27D certificate table, its two annexure tables and its payment-summary table on
' either SQL Server or MySQL, and loads a chosen certificate's stored data back into the form. The
' shared flag blnIsMySql picks the dialect in every routine: the SQL Server path checks sys.Tables
' and runs commands on cnTPTDS, while the MySQL path goes through Getsqlvalue and RunSql. The four
' tables share the AssesseeNo, AY, Quarter and CertificateID columns, and the selection handler
' filters on all four to fetch one certificate's header and its three grids. The Check routines
' have to create the tables before the handler can select from them.
Imports System.Data.SqlClient

Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a value for embedding inside a single-quoted SQL literal. Single quotes are doubled
    ''' on both databases, so O'Brien becomes O''Brien. On MySQL each backslash is doubled first,
    ''' because MySQL treats a backslash inside a string literal as an escape, so A\B's becomes
    ''' A\\B''s.
    ''' </summary>
    Private Function SqlSafeText(ByVal Value As String) As String
        If blnIsMySql = True Then Value = Replace(Value, "\", "\\")
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Creates TDS_Form27D when it is missing, with its ID key column. When it already exists, only
    ''' the ID key column is added.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D()
        ' Any runtime error jumps to PROC_ERR, which shows the routine name and the error text and
        ' then leaves through PROC_EXIT.
        On Error GoTo PROC_ERR

        Dim TblName As String : Dim SqlStr As String
        TblName = "TDS_Form27D"
        ' and if table TDS_Form27D is created in SQL the add ID column
        If blnIsMySql = False Then
            Call CheckDatabaseConnection()
            ' sys.Tables is matched on the table name alone, so a table with this name in any
            ' schema counts as present. Only HasRows is read from the result.
            SqlStr = ("Select * from sys.Tables where name ='" & TblName & "'")
            Dim adoRs As SqlDataReader
            Dim Cmd As New SqlCommand(SqlStr, cnTPTDS)
            adoRs = Cmd.ExecuteReader
            If adoRs.HasRows Then
                ' The reader is closed before the next command, because a SqlConnection without
                ' multiple active result sets allows only one open reader at a time.
                adoRs.Close()
                ' From here on, errors are passed over rather than sent to PROC_ERR. An ALTER that
                ' fails, such as one on a table that already has ID, therefore ends quietly at the
                ' Exit Sub.
                On Error Resume Next
                ' IDENTITY(1,1) numbers the existing rows and every later insert from 1 upward.
                ' The column also becomes the clustered primary key named PK_TDS_Form27D.
                SqlStr = "Alter table [" & TblName & "] Add [ID] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_" & TblName & "] PRIMARY KEY CLUSTERED"
                Cmd = New SqlCommand(SqlStr, cnTPTDS)
                Cmd.ExecuteNonQuery()
                Exit Sub
            End If
            adoRs.Close()
            ' A new table is created with ID already in place, so it never needs the ALTER above.
            ' Dates are stored as nvarchar text and amounts as float.
            SqlStr = "CREATE TABLE [dbo].[" & TblName & "](" &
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
  "[LastUpdatedOn] [nvarchar](50) NULL," &
  "[ID] [bigint] IDENTITY(1,1) NOT NULL CONSTRAINT [PK_" & TblName & "] PRIMARY KEY CLUSTERED" &
") ON [PRIMARY]"
            Cmd = New SqlCommand(SqlStr, cnTPTDS)
            Cmd.ExecuteNonQuery()
            adoRs.Close()
        Else
            ' On MySQL the lookup is limited to the configured database (strMySQLDBname), because
            ' information_schema covers every database on the server.
            SqlStr = "SELECT Table_name from information_schema.tables  " &
                "Where table_schema = '" & SqlSafeText(strMySQLDBname) & "' " &
                "AND  TABLE_NAME ='" & TblName & "' "

            ' A non-empty result means the table is present, and the ID column is then added
            ' instead of creating the table.
            If Getsqlvalue(SqlStr, Nothing).ToString <> "" Then 'Check table present in DB
                'Added to add ID column in existing table
                On Error Resume Next
                ' MySQL requires an AUTO_INCREMENT column to be a key, so the primary key is added
                ' in the same statement as the column.
                SqlStr = "Alter table " & TblName & " " &
                    "Add COLUMN ID bigint NOT NULL AUTO_INCREMENT ,ADD PRIMARY KEY (`ID`) "
                RunSql(SqlStr)
                Exit Sub
            End If
            ' This mirrors the SQL Server layout. nvarchar(max) becomes nvarchar(1000) and float
            ' becomes Double, and IF NOT EXISTS guards the create a second time.
            SqlStr = "CREATE TABLE  IF NOT EXISTS " & TblName & "(" &
  "AssesseeNo bigint NULL," &
  "AY nvarchar(50) NULL," &
  "CertificateID bigint NULL," &
  "AutoCertificateNumber nvarchar(50) NULL," &
  "CertificateNumber nvarchar(50) NULL," &
  "CertificateStatus nvarchar(50) NULL," &
  "CertificateGeneratedFrom nvarchar(50) NULL," &
  "GenerationType nvarchar(50) NULL," &
  "MonthlyCertificate tinyint NULL," &
  "AsPerName tinyint NULL," &
  "AsPerPAN tinyint NULL," &
  "DeducteeName nvarchar(200) NULL," &
  "DeducteeAddress nvarchar(1000) NULL," &
  "DeducteePAN nvarchar(50) NULL," &
  "PeriodFrom nvarchar(50) NULL," &
  "PeriodTo nvarchar(50) NULL," &
  "Quarter nvarchar(10) NULL," &
  "ReceiptNumber nvarchar(50) NULL," &
  "TotalTaxDeducted Double NULL," &
  "TotalTaxDeposited Double NULL," &
  "FormPlace nvarchar(50) NULL," &
  "FormDate nvarchar(50) NULL," &
  "Branch nvarchar(50) NULL," &
  "AmtToWord nvarchar(1000) NULL," &
  "LastUpdatedOn nvarchar(50) NULL," &
  "ID bigint NOT NULL AUTO_INCREMENT ,PRIMARY KEY (`ID`)" &
")"
            Call RunSql(SqlStr)
        End If
PROC_EXIT:
        Exit Sub
' Shows the error in a message box instead of rethrowing it, so the caller carries on as if the
' check had finished.
PROC_ERR:
        MsgBox("Error at frmForm27D: CheckTableTDS_Form27D " & vbCrLf &
               Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Unlike the main table, an existing annexure table is left untouched and this table gets no
    ''' ID column. Its rows are found only through the AssesseeNo, AY, Quarter and CertificateID
    ''' filter that the selection handler uses.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D_AnnexureI()
        On Error GoTo PROC_ERR
        Call CheckDatabaseConnection()
        Dim TblName As String : Dim SqlStr As String
        TblName = "TDS_Form27D_AnnexureI"
        If blnIsMySql = False Then
            ' On SQL Server the table is created only after the sys.Tables lookup finds no row
            ' with this name.
            SqlStr = ("Select * from sys.Tables where name ='" & TblName & "'")
            Dim adoRs As SqlDataReader
            Dim Cmd As New SqlCommand(SqlStr, cnTPTDS)
            adoRs = Cmd.ExecuteReader
            If adoRs.HasRows Then
                adoRs.Close()
                Exit Sub
            End If
            adoRs.Close()
            ' DateOfDeposit is plain text. The handler sorts it by parsing it as day/month/year
            ' (style 103), so values are expected in that form.
            SqlStr = "CREATE TABLE [dbo].[" & TblName & "](" &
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
            Cmd = New SqlCommand(SqlStr, cnTPTDS)
            Cmd.ExecuteNonQuery()
            adoRs.Close()
        Else
            ' On MySQL, CREATE TABLE IF NOT EXISTS does the existence check, so no separate lookup
            ' is made.
            SqlStr = "CREATE TABLE  IF NOT EXISTS " & TblName & "(" &
                    "AssesseeNo bigint NULL," &
                    "AY nvarchar(50) NULL," &
                    "Quarter nvarchar(50) NULL," &
                    "CertificateID bigint NULL," &
                    "TotalTaxDeposited Double NULL," &
                    "ReceiptNoOf24G nvarchar(50) NULL," &
                    "DDOSequenceNo nvarchar(50) NULL," &
                    "DateOfDeposit nvarchar(50) NULL," &
                    "MatchStatus nvarchar(50) NULL" &
                    ")"
            Call RunSql(SqlStr)
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm27D: CheckTableTDS_Form27D_AnnexureI " & vbCrLf &
               Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Same pattern as Annexure I, but with bank branch code and challan serial number columns in
    ''' place of the 24G receipt and DDO sequence.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D_AnnexureII()
        On Error GoTo PROC_ERR

        Dim TblName As String : Dim SqlStr As String
        TblName = "TDS_Form27D_AnnexureII"
        If blnIsMySql = False Then
            SqlStr = ("Select * from sys.Tables where name ='" & TblName & "'")
            Dim adoRs As SqlDataReader
            Dim Cmd As New SqlCommand(SqlStr, cnTPTDS)
            adoRs = Cmd.ExecuteReader
            If adoRs.HasRows Then
                adoRs.Close()
                Exit Sub
            End If
            adoRs.Close()
            SqlStr = "CREATE TABLE [dbo].[" & TblName & "](" &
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
            Cmd = New SqlCommand(SqlStr, cnTPTDS)
            Cmd.ExecuteNonQuery()
            adoRs.Close()
        Else
            SqlStr = "CREATE TABLE  IF NOT EXISTS " & TblName & "(" &
                    "AssesseeNo bigint NULL," &
                    "Quarter nvarchar(10) NULL," &
                    "AY nvarchar(50) NULL," &
                    "CertificateID bigint NULL," &
                    "TotalTaxDeposited Double NULL," &
                    "BankBranchCode nvarchar(50) NULL," &
                    "DateOfDeposit nvarchar(50) NULL," &
                    "ChallanSerialNo nvarchar(50) NULL," &
                    "MatchStatus nvarchar(50) NULL" &
                    ")"
            Call RunSql(SqlStr)
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm27D: CheckTableTDS_Form27D_AnnexureII " & vbCrLf &
               Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Creates the per-certificate payment lines: amount, nature, section code and payment date.
    ''' </summary>
    Private Sub CheckTableTDS_Form27D_PaymentSummary()
        On Error GoTo PROC_ERR
        Call CheckDatabaseConnection()
        Dim TblName As String : Dim SqlStr As String
        TblName = "TDS_Form27D_PaymentSummary"
        If blnIsMySql = False Then

            SqlStr = ("Select * from sys.Tables where name ='" & TblName & "'")
            Dim adoRs As SqlDataReader
            Dim Cmd As New SqlCommand(SqlStr, cnTPTDS)
            adoRs = Cmd.ExecuteReader
            If adoRs.HasRows Then
                adoRs.Close()
                Exit Sub
            End If
            adoRs.Close()
            ' NatureOfPayment is nvarchar(max) on SQL Server. The MySQL version below limits it to
            ' 100 characters.
            SqlStr = "CREATE TABLE [dbo].[" & TblName & "](" &
                "[AssesseeNo] [bigint] NULL," &
                "[AY] [nvarchar](50) NULL," &
                "[Quarter] [nvarchar](10) NULL," &
                "[CertificateID] [bigint] NULL," &
                "[AmountPaid] [float] NULL," &
                "[NatureOfPayment] [nvarchar](max) NULL," &
                "[SectionCode] [nvarchar](50) NULL," &
                "[DateOfPayment] [nvarchar](50) NULL" &
            ") ON [PRIMARY]"
            Cmd = New SqlCommand(SqlStr, cnTPTDS)
            Cmd.ExecuteNonQuery()
            adoRs.Close()
        Else
            SqlStr = "CREATE TABLE  IF NOT EXISTS " & TblName & "(" &
            "AssesseeNo bigint NULL," &
            "AY nvarchar(50) NULL," &
            "Quarter nvarchar(10) NULL," &
            "CertificateID bigint NULL," &
            "AmountPaid Double NULL," &
            "NatureOfPayment nvarchar(100) NULL," &
            "SectionCode nvarchar(50) NULL," &
            "DateOfPayment nvarchar(50) NULL" &
            ")"
            Call RunSql(SqlStr)
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm27D: CheckTableTDS_Form27D_PaymentSummary " & vbCrLf &
               Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Fills the header controls and the three grids from the four tables for the selected
    ''' certificate, using the assessee number, assessment year and quarter currently on the form.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCertificateList.SelectedIndexChanged
        On Error GoTo PROC_ERR

        Dim SqlStr As String
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        ' A data-bound combo can show its item type name as text while it is being bound. That
        ' state is skipped so no query runs against a half-bound list.
        If cboCertificateList.Text = "System.Data.DataRowView" Then Exit Sub
        If cboCertificateList.Text = "" Then Exit Sub 'do not run query if cboCertificateList text is empty
        ' The first column of the selected bound row is taken as the certificate ID. It is stored
        ' in lblCertificateID, and every query below reads it back from there.
        lblCertificateID.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString
        Dim X As Long

        ' The key is built from the form controls. Val followed by CLng turns non-numeric label
        ' text into 0. The quarter is rebuilt from the last character of cboQuarter, so Q3 and
        ' Quarter-3 both give 'Quarter-3'.
        SqlStr = "Select * From TDS_Form27D " &
            "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
            " And AY ='" & SqlSafeText(txtAY.Text) &
            "' And Quarter = " &
            "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
            "And CertificateID =" & CLng(Val(lblCertificateID.Text))


        Dim TblAnx As DataTable
        TblAnx = GetTable(SqlStr)
        ' Only the first matching row is used. When there is no match, the header controls keep
        ' whatever they showed before.
        If TblAnx.Rows.Count > 0 Then
            txtAutoNumber.Text = IIf(IsDBNull(TblAnx.Rows(0)("AutoCertificateNumber")) = True, "", TblAnx.Rows(0)("AutoCertificateNumber"))
            txtCertificateNo.Text = IIf(IsDBNull(TblAnx.Rows(0)("CertificateNumber")) = True, "", TblAnx.Rows(0)("CertificateNumber"))
            cboCertificateStatus.Text = IIf(IsDBNull(TblAnx.Rows(0)("CertificateStatus")) = True, "", TblAnx.Rows(0)("CertificateStatus"))
            txtDeducteeName.Text = IIf(IsDBNull(TblAnx.Rows(0)("DeducteeName")) = True, "", TblAnx.Rows(0)("DeducteeName"))
            txtDeducteeAddress.Text = IIf(IsDBNull(TblAnx.Rows(0)("DeducteeAddress")) = True, "", TblAnx.Rows(0)("DeducteeAddress"))
            txtDeducteePAN.Text = IIf(IsDBNull(TblAnx.Rows(0)("DeducteePAN")) = True, "", TblAnx.Rows(0)("DeducteePAN"))
            ' A null date is shown as an underscore placeholder in the dd-mm-yyyy pattern rather
            ' than as blank text.
            mskPeriodFrom.Text = IIf(IsDBNull(TblAnx.Rows(0)("PeriodFrom")) = True, "__-__-____", TblAnx.Rows(0)("PeriodFrom"))
            mskPeriodTo.Text = IIf(IsDBNull(TblAnx.Rows(0)("PeriodTo")) = True, "__-__-____", TblAnx.Rows(0)("PeriodTo"))
            txtReceiptNumber.Text = IIf(IsDBNull(TblAnx.Rows(0)("ReceiptNumber")) = True, "", TblAnx.Rows(0)("ReceiptNumber"))
            txtTotalTaxDeducted.Text = IIf(IsDBNull(TblAnx.Rows(0)("TotalTaxDeducted")) = True, "", TblAnx.Rows(0)("TotalTaxDeducted"))
            txtTotalTaxDeposited.Text = IIf(IsDBNull(TblAnx.Rows(0)("TotalTaxDeposited")) = True, "", TblAnx.Rows(0)("TotalTaxDeposited"))
            txtPlace.Text = IIf(IsDBNull(TblAnx.Rows(0)("FormPlace")) = True, "", TblAnx.Rows(0)("FormPlace"))
            mskDate.Text = IIf(IsDBNull(TblAnx.Rows(0)("FormDate")) = True, "__-__-____", TblAnx.Rows(0)("FormDate"))
            ' Branch is assigned only when it is stored and non-empty, so an empty value leaves
            ' the current branch selection in place.
            If IIf(IsDBNull(TblAnx.Rows(0)("Branch")) = True, "", TblAnx.Rows(0)("Branch")) <> "" Then
                cboBranch.Text = IIf(IsDBNull(TblAnx.Rows(0)("Branch")) = True, "", TblAnx.Rows(0)("Branch"))
            End If
        End If
        ' Setting the row count to 0 and then to 10 discards the previous certificate's cells and
        ' leaves ten blank rows.
        sprAnnexureI_Sheet1.RowCount = 0
        sprAnnexureI_Sheet1.RowCount = 10
        If blnIsMySql = False Then
            ' Only deposits with a date are listed, ordered by the parsed date rather than by the
            ' text. Day-first text would otherwise sort by day before month.
            SqlStr = "Select * From TDS_Form27D_AnnexureI " &
                "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
                " And AY ='" & SqlSafeText(txtAY.Text) &
                "' And Quarter = " &
                "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
                "And CertificateID =" & CLng(Val(lblCertificateID.Text)) &
                " And DateOfDeposit IS Not NULL " &
                "Order By Convert(smalldatetime,DateOfDeposit,103)"
        Else
            ' str_to_date with %d/%m/%Y gives MySQL the same day/month/year ordering that style
            ' 103 gives on SQL Server.
            SqlStr = "Select * From TDS_Form27D_AnnexureI " &
                "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
                " And AY ='" & SqlSafeText(txtAY.Text) &
                "' And Quarter = " &
                "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
                "And CertificateID =" & CLng(Val(lblCertificateID.Text)) &
                " And DateOfDeposit IS Not NULL " &
                "Order By str_to_date(DateOfDeposit,'%d/%m/%Y')"
        End If
        TblAnx = GetTable(SqlStr)
        X = 0
        For iRw As Long = 0 To TblAnx.Rows.Count - 1
            ' The sheet grows by one row whenever the write position reaches its last row, so at
            ' least one blank row always follows the data. For example, with 12 records the sheet
            ' grows at X = 9, 10 and 11 and ends with 13 rows.
            If X >= sprAnnexureI_Sheet1.RowCount - 1 Then
                sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
            End If
            ' Column 0 holds the amount as a numeric Value, with null stored as 0. The other
            ' columns are set as text.
            sprAnnexureI_Sheet1.Cells(X, 0).Value = Val(IIf(IsDBNull(TblAnx.Rows(iRw)("TotalTaxDeposited")) = True, 0, TblAnx.Rows(iRw)("TotalTaxDeposited")))
            sprAnnexureI_Sheet1.Cells(X, 1).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("ReceiptNoOf24G")) = True, "", TblAnx.Rows(iRw)("ReceiptNoOf24G"))
            sprAnnexureI_Sheet1.Cells(X, 2).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("DDOSequenceNo")) = True, "", TblAnx.Rows(iRw)("DDOSequenceNo"))
            sprAnnexureI_Sheet1.Cells(X, 3).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("DateOfDeposit")) = True, "", TblAnx.Rows(iRw)("DateOfDeposit"))
            X = X + 1
        Next
        sprAnnexureII_Sheet1.RowCount = 0
        sprAnnexureII_Sheet1.RowCount = 10
        ' This query has no ORDER BY and no MySQL variant, so Annexure II rows appear in whatever
        ' order the database returns them.
        SqlStr = "Select * From TDS_Form27D_AnnexureII " &
            "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
            " And AY ='" & SqlSafeText(txtAY.Text) &
            "' And Quarter = " &
            "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
            "And CertificateID =" & CLng(Val(lblCertificateID.Text)) &
            " And DateOfDeposit IS NOT NULL"
        TblAnx = GetTable(SqlStr)
        X = 0
        For iRw As Long = 0 To TblAnx.Rows.Count - 1
            If X >= sprAnnexureII_Sheet1.RowCount - 1 Then
                sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
            End If
            ' The grid order here is amount, branch code, deposit date, then challan serial
            ' number, which differs from the column order in the table.
            sprAnnexureII_Sheet1.Cells(X, 0).Value = Val(IIf(IsDBNull(TblAnx.Rows(iRw)("TotalTaxDeposited")) = True, 0, TblAnx.Rows(iRw)("TotalTaxDeposited")))
            sprAnnexureII_Sheet1.Cells(X, 1).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("BankBranchCode")) = True, "", TblAnx.Rows(iRw)("BankBranchCode"))
            sprAnnexureII_Sheet1.Cells(X, 2).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("DateOfDeposit")) = True, "", TblAnx.Rows(iRw)("DateOfDeposit"))
            sprAnnexureII_Sheet1.Cells(X, 3).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("ChallanSerialNo")) = True, "", TblAnx.Rows(iRw)("ChallanSerialNo"))
            X = X + 1
        Next
        sprPaymentSummary_Sheet1.RowCount = 0
        sprPaymentSummary_Sheet1.RowCount = 10
        If blnIsMySql = False Then
            ' Payment lines without a date are left out, and the rest are sorted by the date
            ' parsed as day/month/year.
            SqlStr = "Select * From TDS_Form27D_PaymentSummary " &
                "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
                " And AY ='" & SqlSafeText(txtAY.Text) &
                "' And Quarter = " &
                "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
                "And CertificateID =" & CLng(Val(lblCertificateID.Text)) &
                " And DateOfPayment IS Not NULL " &
                "Order By  Convert(smalldatetime,DateOfPayment,103)"
        Else
            SqlStr = "Select * From TDS_Form27D_PaymentSummary " &
                "Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) &
                " And AY ='" & SqlSafeText(txtAY.Text) &
                "' And Quarter = " &
                "'Quarter-" & SqlSafeText(Strings.Right(cboQuarter.Text, 1)) & "' " &
                "And CertificateID =" & CLng(Val(lblCertificateID.Text)) &
                " And DateOfPayment IS Not NULL " &
                "Order By str_to_date(DateOfPayment,'%d/%m/%Y')"
        End If
        TblAnx = GetTable(SqlStr)
        X = 0
        For iRw As Long = 0 To TblAnx.Rows.Count - 1
            If X >= sprPaymentSummary_Sheet1.RowCount - 1 Then
                sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
            End If
            ' The section code goes to column 3 after the date, although the table stores it
            ' before the date.
            sprPaymentSummary_Sheet1.Cells(X, 0).Value = Val(IIf(IsDBNull(TblAnx.Rows(iRw)("AmountPaid")) = True, 0, TblAnx.Rows(iRw)("AmountPaid")))
            sprPaymentSummary_Sheet1.Cells(X, 1).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("NatureOfPayment")) = True, "", TblAnx.Rows(iRw)("NatureOfPayment"))
            sprPaymentSummary_Sheet1.Cells(X, 2).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("DateOfPayment")) = True, "", TblAnx.Rows(iRw)("DateOfPayment"))
            sprPaymentSummary_Sheet1.Cells(X, 3).Text = IIf(IsDBNull(TblAnx.Rows(iRw)("SectionCode")) = True, "", TblAnx.Rows(iRw)("SectionCode"))
            X = X + 1
        Next

PROC_EXIT:
        Exit Sub
' Shows any failure during loading, such as a stored date that will not parse in the ORDER BY.
' Controls that were already filled keep their new values.
PROC_ERR:
        MsgBox("Error at frmForm27D  : cboCertificateList_SelectedIndexChanged " & vbCrLf &
Err.Description, vbInformation)
        Resume PROC_EXIT
    End Sub
End Class
