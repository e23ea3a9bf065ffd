' Loads up to three PAN and amount pairs for the chosen year, quarter, form and challan into the
' form's text boxes, and loads the latest acknowledgement number for the correction pickers.
' LoadPANAmountData reads rows in one of two ways. With auto-fill ticked it reads the year's
' computation table directly; otherwise it reads the quarter slice that QuarterRows builds. Both
' paths end in the same three-slot reader loop, run once for SQL Server and once for MySQL. The
' quarter and form pickers rerun receipt, challan and PAN loading in that order, and the
' correction pickers rerun LoadLatestReceiptNumber. The shared flag blnIsMySql picks the quoting,
' the statement text and the reader type throughout.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports RestSharp
Imports Syncfusion.DocIO.DLS

Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills txtPAN1 to txtPAN3 and txtAmount1 to txtAmount3 from the rows tied to the challan
    ''' number in lblCNO. blnRevised picks Revised or Original return rows, and Revised rows must
    ''' also carry PANFlag 'Y'.
    ''' </summary>
    Public Sub LoadPANAmountData(ByVal blnRevised As Boolean)
        ' Any runtime error jumps to PROC_ERR, which shows the message and leaves through
        ' PROC_EXIT. Boxes already filled keep whatever they held at that moment.
        On Error GoTo PROC_ERR

        Dim strSQL As String = ""
        Dim strTDSTable As String = ""

        Dim i As Integer = 0

        ' Index 0 of each picker counts as no choice, so nothing is queried or cleared until all
        ' three pickers are set.
        If Me.cboFY.SelectedIndex = 0 Or Me.cboQuarter.SelectedIndex = 0 Or Me.cboFormType.SelectedIndex = 0 Then Exit Sub

        ' With auto-fill ticked, rows come straight from the year's computation table, matched on
        ' TagedChallanID. The jump to PROC_NEXT then skips both the year check and QuarterRows.
        If Me.chkAutoFillDataFromComputation.Checked = True Then
            If blnIsMySql = False Then
                ' Only the 26Q table name has its hyphens turned into underscores; the other forms
                ' use the year text as shown. The placeholder PAN values and the empty string are
                ' left out, and so are rows whose TotalTDS is not above zero.
                If Me.cboFormType.Text = "26Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From [TDS_NonSalaryTDSTransaction_" & Me.cboFY.Text.Replace("-", "_") & "] Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "27Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From [TDS_NonResidentTDSTransaction_" & Me.cboFY.Text & "] Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "24Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From [TDS_SalaryTDSTransaction_" & Me.cboFY.Text & "] Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "27EQ" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From [TDS_NonSalaryTCSTransaction_" & Me.cboFY.Text & "] Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                Else
                    ' An unknown form leaves strSQL empty, so PROC_NEXT exits before any box is
                    ' cleared.
                    strSQL = ""
                End If
            Else
                ' These are the same four statements as the branch above, quoted with backticks
                ' for MySQL instead of brackets.
                If Me.cboFormType.Text = "26Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From `TDS_NonSalaryTDSTransaction_" & Me.cboFY.Text.Replace("-", "_") & "` Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "27Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From `TDS_NonResidentTDSTransaction_" & Me.cboFY.Text & "` Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "24Q" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From `TDS_SalaryTDSTransaction_" & Me.cboFY.Text & "` Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                ElseIf Me.cboFormType.Text = "27EQ" Then
                    strSQL = "Select Distinct TagedChallanID, PAN,TotalTDS as Amount From `TDS_NonSalaryTCSTransaction_" & Me.cboFY.Text & "` Where TagedChallanID=" & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDS > 0 Order By TagedChallanID,PAN,TotalTDS Desc "
                Else
                    strSQL = ""
                End If
            End If
            GoTo PROC_NEXT
        End If

        ' This is a string comparison. For example, "2012-2013" sorts before "2013-2014", so the
        ' sub exits, while "2013-2014" and later years go on.
        If Me.cboFY.Text < "2013-2014" Then Exit Sub

        If Me.cboFormType.Text = "26Q" Then
            ' The quarter's rows of the return, tied to their challan by TagedChallanID.
            strTDSTable = QuarterRows("26Q")
            If strTDSTable Is Nothing Then Exit Sub
            ' Both 26Q statements accept rows with a zero or negative TotalTaxDeducted, which the
            ' other three forms filter out. The IIf inside repeats the outer test, so it yields
            ' "Revised" here and "Original" in the Else branch.
            If blnRevised = True Then
                strSQL = "Select Distinct ChallanRowNo,DudecteePAN as PAN,TotalTaxDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='" & IIf(blnRevised = True, "Revised", "Original").ToString & "' And ChallanRowNo = " & Me.lblCNO.Text & " And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And PANFlag='Y' Order By ChallanRowNo,DudecteePAN,TotalTaxDeducted Desc"
            Else
                strSQL = "Select Distinct ChallanRowNo,DudecteePAN as PAN,TotalTaxDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='" & IIf(blnRevised = True, "Revised", "Original").ToString & "' And ChallanRowNo = " & Me.lblCNO.Text & " And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') Order By ChallanRowNo,DudecteePAN,TotalTaxDeducted Desc"
            End If
        ElseIf Me.cboFormType.Text = "27Q" Then
            strTDSTable = QuarterRows("27Q")
            ' Nothing from QuarterRows means the year table is absent; leaving here keeps the
            ' boxes as they were.
            If strTDSTable Is Nothing Then Exit Sub
            If blnRevised = True Then
                strSQL = "Select Distinct ChallanRowNo,DudecteePAN as PAN,TotalTaxDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Revised' And ChallanRowNo = " & Me.lblCNO.Text & " And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTaxDeducted > 0 And PANFlag='Y' Order By ChallanRowNo,DudecteePAN,TotalTaxDeducted Desc"
            Else
                strSQL = "Select Distinct ChallanRowNo,DudecteePAN as PAN,TotalTaxDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Original' And ChallanRowNo = " & Me.lblCNO.Text & " And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTaxDeducted > 0 Order By ChallanRowNo,DudecteePAN,TotalTaxDeducted Desc"
            End If
        ElseIf Me.cboFormType.Text = "24Q" Then
            strTDSTable = QuarterRows("24Q")
            If strTDSTable Is Nothing Then Exit Sub
            If blnRevised = True Then
                ' 24Q rows name the payment column ChallanNo. It is aliased to ChallanRowNo so
                ' every form returns the same column names.
                strSQL = "Select Distinct ChallanNo as ChallanRowNo,PAN, TotalTDSDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Revised' And ChallanNo = " & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDSDeducted > 0 And PANFlag='Y' Order By ChallanNo,PAN,TotalTDSDeducted Desc"
            Else
                strSQL = "Select Distinct ChallanNo as ChallanRowNo,PAN, TotalTDSDeducted as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Original' And ChallanNo = " & Me.lblCNO.Text & " And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTDSDeducted > 0 Order By ChallanNo,PAN,TotalTDSDeducted Desc"
            End If
        ElseIf Me.cboFormType.Text = "27EQ" Then
            strTDSTable = QuarterRows("27EQ")
            If strTDSTable Is Nothing Then Exit Sub
            If blnRevised = True Then
                ' The 27EQ slice names its columns PartyPAN and TotalTaxCollected. They are
                ' aliased back to PAN and Amount so the reader loop below can read every form by
                ' the same names.
                strSQL = "Select Distinct ChallanRowNo,PartyPAN as PAN,TotalTaxCollected as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Revised' And  ChallanRowNo = " & Me.lblCNO.Text & " And PartyPAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTaxCollected > 0 And PANFlag='Y' Order By ChallanRowNo,PartyPAN,TotalTaxCollected Desc"
            Else
                strSQL = "Select Distinct ChallanRowNo,PartyPAN as PAN,TotalTaxCollected as Amount from " & strTDSTable & " Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And ReturnType ='Original' And  ChallanRowNo = " & Me.lblCNO.Text & " And PartyPAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And TotalTaxCollected > 0 Order By ChallanRowNo,PartyPAN,TotalTaxCollected Desc"
            End If
        Else
            strSQL = ""
        End If
PROC_NEXT:
        ' An empty statement happens only for an unrecognised form type; the boxes are then left
        ' untouched.
        If strSQL = "" Then Exit Sub

        ' The boxes are cleared before reading, so a challan with fewer than three rows shows
        ' blanks in the later slots instead of values from the previous selection.
        Me.txtPAN1.Text = ""
        Me.txtPAN2.Text = ""
        Me.txtPAN3.Text = ""
        Me.txtAmount1.Text = ""
        Me.txtAmount2.Text = ""
        Me.txtAmount3.Text = ""

        ' i numbers the slot for the next row. Rows arrive ordered by PAN, and by falling amount
        ' within one PAN. Distinct merges repeated PAN and amount pairs, but one PAN with two
        ' different amounts fills two slots.
        i = 1
        If blnIsMySql = False Then
            Dim dbLookupReader As SqlDataReader
            dbLookupReader = GetReader(strSQL)
            Do While dbLookupReader.Read
                Select Case i
                    Case 1
                        Me.txtPAN1.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        ' A null amount becomes "", and Val("") is 0, so it shows as "0.00". For
                        ' example, 1234.567 rounds to 1234.57 and prints as "1234.57": a leading
                        ' zero is kept for values below 1, with no parentheses and no digit
                        ' grouping.
                        Me.txtAmount1.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    Case 2
                        Me.txtPAN2.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        Me.txtAmount2.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    Case 3
                        Me.txtPAN3.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        Me.txtAmount3.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    ' A fourth row ends the loop, so rows after the third are never shown.
                    Case Else
                        Exit Do
                End Select
                i = i + 1
            Loop
            ' The reader is closed only when the loop ends normally.
            dbLookupReader.Close()
        Else
            ' The MySQL path fills the same three slots in the same way through the MySQL reader.
            Dim dbLookupReader As MySql.Data.MySqlClient.MySqlDataReader
            dbLookupReader = GetReaderMysql(strSQL)
            Do While dbLookupReader.Read
                Select Case i
                    Case 1
                        Me.txtPAN1.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        Me.txtAmount1.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    Case 2
                        Me.txtPAN2.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        Me.txtAmount2.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    Case 3
                        Me.txtPAN3.Text = IIf(IsDBNull(dbLookupReader.Item("PAN")) = True, "", dbLookupReader.Item("PAN"))
                        Me.txtAmount3.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(dbLookupReader.Item("Amount")) = True, "", dbLookupReader.Item("Amount"))), 2), 2, TriState.True, TriState.False, TriState.False)
                    Case Else
                        Exit Do
                End Select
                i = i + 1
            Loop
            dbLookupReader.Close()
        End If
PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSCPCQuickLinks : LoadPANAmountData " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Reloads the receipt number, then the challan details, then the PAN rows, passing the form's
    ''' blnRevised value to the last two.
    ''' </summary>
    Public Sub cboQuarter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged
        LoadReceiptNumber()
        LoadChallanDetails(blnRevised)
        LoadPANAmountData(blnRevised)
    End Sub

    ''' <summary>
    ''' A change of form type runs the same three reloads in the same order as a change of quarter.
    ''' </summary>
    Public Sub cboFormType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormType.SelectedIndexChanged
        LoadReceiptNumber()
        LoadChallanDetails(blnRevised)
        LoadPANAmountData(blnRevised)
    End Sub

    ''' <summary>
    ''' The correction pickers only refresh the last acknowledgement number; the PAN boxes are not
    ''' touched.
    ''' </summary>
    Private Sub cboFormCorrection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFormCorrection.SelectedIndexChanged
        LoadLatestReceiptNumber()
    End Sub

    ''' <summary>
    ''' Puts the highest AckNo from TDS_ReturnDetails for this assessee, correction year, quarter
    ''' and form into txtLastAcceptedTokenNo.
    ''' </summary>
    Private Sub LoadLatestReceiptNumber()
        On Error GoTo PROC_ERR

        Dim strSQL As String

        Dim i As Integer = 0

        ' The guard here is -1, meaning nothing is selected, unlike the index-0 guard in
        ' LoadPANAmountData.
        If Me.cboFYCorrection.SelectedIndex = -1 Or Me.cboQuarterCorrection.SelectedIndex = -1 Or Me.cboFormCorrection.SelectedIndex = -1 Then Exit Sub

        ' txtPRN is cleared, while the result goes to txtLastAcceptedTokenNo.
        Me.txtPRN.Text = ""

        If Me.cboFormCorrection.Text = "26Q" Then
            ' TDSForm values carry a "Form " prefix, so the picker text "26Q" is matched as 'Form
            ' 26Q'. Single quotes in the year and quarter are doubled so they stay inside the SQL
            ' literals.
            strSQL = "Select Max(AckNo)as AckNo1 from TDS_ReturnDetails Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And FY ='" & Me.cboFYCorrection.Text.Replace("'", "''") & "' And  TDSForm ='Form 26Q' And Quarter = '" & Me.cboQuarterCorrection.Text.Replace("'", "''") & "'"
        ElseIf Me.cboFormCorrection.Text = "27Q" Then
            strSQL = "Select Max(AckNo) as AckNo1 from TDS_ReturnDetails Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And FY ='" & Me.cboFYCorrection.Text.Replace("'", "''") & "' And  TDSForm ='Form 27Q' And Quarter = '" & Me.cboQuarterCorrection.Text.Replace("'", "''") & "'"
        ElseIf Me.cboFormCorrection.Text = "24Q" Then
            strSQL = "Select Max(AckNo)as AckNo1 from TDS_ReturnDetails Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And FY ='" & Me.cboFYCorrection.Text.Replace("'", "''") & "' And  TDSForm ='Form 24Q' And Quarter = '" & Me.cboQuarterCorrection.Text.Replace("'", "''") & "'"
        ElseIf Me.cboFormCorrection.Text = "27EQ" Then
            strSQL = "Select Max(AckNo)as AckNo1  from TDS_ReturnDetails Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And FY ='" & Me.cboFYCorrection.Text.Replace("'", "''") & "' And  TDSForm ='Form 27EQ' And Quarter = '" & Me.cboQuarterCorrection.Text.Replace("'", "''") & "'"
        Else
            strSQL = ""
        End If

        If strSQL = "" Then Exit Sub

        If blnIsMySql = False Then
            Dim dbLookupReader As SqlDataReader
            dbLookupReader = GetReader(strSQL)
            ' Max over no matching rows still returns one row holding null, which becomes an empty
            ' box instead of keeping the earlier number.
            If dbLookupReader.Read() Then
                Me.txtLastAcceptedTokenNo.Text = IIf(IsDBNull(dbLookupReader.Item("AckNo1")) = True, "", dbLookupReader.Item("AckNo1"))
            End If
            dbLookupReader.Close()
        Else
            Dim dbLookupReader As MySql.Data.MySqlClient.MySqlDataReader
            dbLookupReader = GetReaderMysql(strSQL)
            If dbLookupReader.Read() Then
                Me.txtLastAcceptedTokenNo.Text = IIf(IsDBNull(dbLookupReader.Item("AckNo1")) = True, "", dbLookupReader.Item("AckNo1"))
            End If
            dbLookupReader.Close()
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSCPCQuickLinks : LoadLatestReceiptNumber " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    Private Sub cboFYCorrection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFYCorrection.SelectedIndexChanged
        ' Runs the same reload as the form picker, so changing any of the three correction pickers
        ' has one effect.
        Call cboFormCorrection_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboQuarterCorrection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuarterCorrection.SelectedIndexChanged
        LoadLatestReceiptNumber()
    End Sub

    ''' <summary>
    ''' Ensures that the salary computation table for the chosen year exists, named with the year
    ''' text as shown. For example, "2014-2015" gives TDS_SalaryTDSTransaction_2014-2015.
    ''' </summary>
    Private Sub CheckTDSSalaryTDSComputationTable()
        On Error GoTo PROC_ERR

        ' The connection is checked before the first query of either path.
        CheckDatabaseConnection()

        Dim strTableName As String, strSQL As String
        If blnIsMySql = False Then
            strTableName = "TDS_SalaryTDSTransaction_" & Me.cboFY.Text
            ' For SQL Server, the CREATE statement below has no existence clause, so the table's
            ' presence is looked up in sys.Tables and a match ends the sub.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dbLookupReader As SqlDataReader
            dbLookupReader = GetReader(strSQL)
            If dbLookupReader.HasRows Then
                ' The reader is closed before exiting so the connection is free for later
                ' statements.
                dbLookupReader.Close()
                Exit Sub
            End If
            dbLookupReader.Close()

            ' The columns match the MySQL layout below. ID is an identity column and the clustered
            ' primary key.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" _
                        & "[ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL," _
                        & "[EmployeeName] [nvarchar](150) NULL,[EmpRefNo] [nvarchar](20) NULL,[PAN] [nvarchar](50) NULL,[PANFlag] [nvarchar](5) NULL,[PaymentDate] [nvarchar](20) NULL,[DeductionDate] [nvarchar](20) NULL," _
                        & "[TDSSection] [nvarchar](10) NULL,[AmountPaid] [float] NULL,[TotalTaxDeducted] [float] NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL,[AmtAfterTDS] [float] NULL," _
                        & "[ReasonForDeduction] [nvarchar](10) NULL,[CertNo] [nvarchar](20) NULL,[TagedChallanID] [bigint] NULL,[DeducteeRecNo] [nvarchar](20) NULL,[Pancounter] [nvarchar](5) NULL,[SurchargeApplicable] [tinyint] NULL," _
                        & "[Branch] [nvarchar](50) NULL,[LastPAN] [nvarchar](20) NULL,[LastPANRefNo] [nvarchar](10) NULL,[LastTotalTDSDeducted] [float] NULL,[LastTotalTDSDeposited] [float] NULL,[LastTDS] [float] NULL,[LastSurcharge] [float] NULL,[LastEduCess] [float] NULL," _
                        & "[Sex] [nvarchar](10) NULL,[DOB] [nvarchar](20) NULL," _
                        & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " _
                        & "([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " _
                        & "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            RunSqlResumeNext(strSQL)

        Else
            ' The backticks are part of the name itself, so the statement below needs no further
            ' quoting.
            strTableName = "`TDS_SalaryTDSTransaction_" & Me.cboFY.Text & "`"

            ' IF NOT EXISTS turns a repeat run into a no-op, so no lookup is needed on MySQL. The
            ' float columns are declared as Double here.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" _
                        & "ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL," _
                        & "EmployeeName nvarchar(150) NULL,EmpRefNo nvarchar(20) NULL,PAN nvarchar(50) NULL,PANFlag nvarchar(5) NULL,PaymentDate nvarchar(20) NULL,DeductionDate nvarchar(20) NULL," _
                        & "TDSSection nvarchar(10) NULL,AmountPaid Double NULL,TotalTaxDeducted Double NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL,AmtAfterTDS Double NULL," _
                        & "ReasonForDeduction nvarchar(10) NULL,CertNo nvarchar(20) NULL,TagedChallanID bigint NULL,DeducteeRecNo nvarchar(20) NULL,Pancounter nvarchar(5) NULL,SurchargeApplicable tinyint NULL," _
                        & "Branch nvarchar(50) NULL,LastPAN nvarchar(20) NULL,LastPANRefNo nvarchar(10) NULL,LastTotalTDSDeducted Double NULL,LastTotalTDSDeposited Double NULL,LastTDS Double NULL,LastSurcharge Double NULL,LastEduCess Double NULL," _
                        & "Sex nvarchar(10) NULL,DOB nvarchar(20) NULL" _
                        & " ,PRIMARY KEY (`ID`));"

            RunSqlResumeNext(strSQL)

        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmTDSCPCQuickLink : CheckTDSSalaryTDSComputationTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' The quarter's rows of the year table that the return of the given form saves (001's Forms
    ''' 140, 144, 138 and 143; 006's 26Q, 27Q, 24Q and 27EQ forms, which name it with the year as
    ''' shown), under the column names the statements read; Nothing where that table doesn't stand.
    ''' </summary>
    Private Function QuarterRows(ByVal strForm As String) As String
        ' The default column list serves 26Q and 27Q. It renames the computation columns to the
        ' names that LoadPANAmountData reads from return tables.
        Dim strTable As String, strColumns As String = "TagedChallanID As ChallanRowNo, PAN As DudecteePAN, TotalTDS As TotalTaxDeducted"
        Select Case strForm
            Case "26Q"
                ' When the form's namespace equals the tested value, the year text is used as
                ' shown; otherwise hyphens become underscores. For example, "2014-2015" gives
                ' TDSForm140_NonSalaryTDSTransaction_2014_2015.
                strTable = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & Me.cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & Me.cboFY.Text.Replace("-", "_"))
            Case "27Q"
                strTable = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & Me.cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & Me.cboFY.Text.Replace("-", "_"))
            Case "24Q"
                strTable = If(Me.GetType.Namespace = "ObtaNex", "TDS_SalaryTDSTransaction_" & Me.cboFY.Text, "TDSForm138_SalaryTDSTransaction_" & Me.cboFY.Text.Replace("-", "_"))
                ' For 24Q the renamed columns are ChallanNo, PAN and TotalTDSDeducted, the names
                ' the 24Q statements filter and sort on.
                strColumns = "TagedChallanID As ChallanNo, PAN, TotalTDS As TotalTDSDeducted"
            ' Every form other than the first three is treated as 27EQ.
            Case Else
                strTable = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTCSTransaction_" & Me.cboFY.Text, "TDSForm143_NonSalaryTCSTransaction_" & Me.cboFY.Text.Replace("-", "_"))
                strColumns = "TagedChallanID As ChallanRowNo, PAN As PartyPAN, TotalTDS As TotalTaxCollected"
        End Select
        ' Existence is checked with the plain name, before any bracket or backtick quoting is added.
        If CheckTableExist(strTable) = False Then Return Nothing
        ' Returns a derived table aliased T and limited to the chosen quarter, so callers can
        ' append it after "from" as if it were a table name. The subquery keeps AssesseeNo,
        ' ReturnType and PANFlag, which the outer statements filter on.
        Return "(Select AssesseeNo, ReturnType, PANFlag, " & strColumns & " From " & If(blnIsMySql, "`" & strTable & "`", "[" & strTable & "]") & " Where Quarter = '" & Me.cboQuarter.Text & "') T"
    End Function
End Class
