' Handles the quick-link actions of this form. It creates a TDS table for each financial year and
' a shared challan table, on SQL Server or MySQL. It fills challan and deductee values into a web
' form, either through the embedded WebBrowser of frmWebTDSCPC or through a DriverForAutomation
' instance. It also opens the grievance request and tracking pages with the stored login details.
' The table methods pick their SQL dialect from blnIsMySql and send their DDL through
' RunSqlResumeNext after DataGateway.CheckDatabaseConnection. The resolution link uses the
' automation driver whenever strWebbrowser is non-empty, and the embedded browser otherwise.
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures the non-salary transaction table for the year in cboFY exists. The year is part of
    ''' the table name, so each year gets its own table: "2019-20" gives
    ''' TDS_NonSalaryTDSTransaction_2019_20, because the dash becomes an underscore.
    ''' </summary>
    Private Sub CheckTDSNonSalaryTDSTransactionTable()
        ' Any error before Exit Sub jumps to L1, which shows the message and resumes at L0, so the
        ' sub ends without raising to its caller.
        On Error GoTo L1

        Call DataGateway.CheckDatabaseConnection

        Dim strSQL As String
        Dim strTableName As String
        ' On SQL Server the table is looked up by name in sys.Tables, and the CREATE statement
        ' only runs when that query returns no row.
        If blnIsMySql = False Then
            strTableName = "TDS_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim rs As SqlClient.SqlDataReader
            rs = GetReader(strSQL)
            ' The reader is closed on both paths before anything else runs, so it is not left open
            ' while the CREATE statement is executed.
            If rs.HasRows Then
                rs.Close()
            Else
                rs.Close()
                ' The ID column is an identity and the clustered primary key. The constraint name
                ' embeds the table name, so each year's table gets its own key name. Dates are
                ' stored as nvarchar text and amounts as float.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "[AssesseeNo] [bigint] NULL," &
                        "[Quarter] [nvarchar](10) NULL," &
                        "[ReturnType] [nvarchar](10) NULL," &
                        "[UpdationMode] [nvarchar](10) NULL," &
                        "[DeducteeName] [nvarchar](150) NULL," &
                        "[PAN] [nvarchar](50) NULL," &
                        "[PaymentDate] [nvarchar](20) NULL," &
                        "[DeductionDate] [nvarchar](20) NULL," &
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
                        "[NatureOfPayment] [nvarchar](200) NULL," &
                        "[DeducteeStatus] [nvarchar](30) NULL," &
                        "[ResStatus] [nvarchar](20) NULL," &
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
                                        "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED (" &
                                        "[ID] ASC " &
                                        " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
                                        ") ON [PRIMARY]"
                Call RunSqlResumeNext(strSQL)
            End If
        Else
            ' Backticks quote the name for MySQL. IF NOT EXISTS lets the statement run every time
            ' without a separate lookup, and it leaves an existing table unchanged.
            strTableName = "`TDS_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_") & "`"
            ' Same column list as the SQL Server table, with AUTO_INCREMENT instead of IDENTITY
            ' and Double instead of float.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                    "ID bigint NOT NULL AUTO_INCREMENT," &
                    "AssesseeNo bigint NULL," &
                    "Quarter nvarchar(10) NULL," &
                    "ReturnType nvarchar(10) NULL," &
                    "UpdationMode nvarchar(10) NULL," &
                    "DeducteeName nvarchar(150) NULL," &
                    "PAN nvarchar(50) NULL," &
                    "PaymentDate nvarchar(20) NULL," &
                    "DeductionDate nvarchar(20) NULL," &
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
                    "NatureOfPayment nvarchar(200) NULL," &
                    "DeducteeStatus nvarchar(30) NULL," &
                    "ResStatus nvarchar(20) NULL," &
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
                    "Branch nvarchar(50) NULL " &
                                "," & "PRIMARY KEY (`ID`)" &
                                ");"
            Call RunSqlResumeNext(strSQL)
        End If
Exit Sub
' Resume L0 clears the error state as well as jumping to the end of the sub.
L1:
        MsgBox("Error at frmTDSCPCQuickLink : CheckTDSNonSalaryTDSTransactionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
L0:
    End Sub
    ''' <summary>
    ''' Preview of FillDataTOPage that shows each value in a message box instead of writing it to a
    ''' page. It uses the same formatting, so values can be checked without a browser. Only the
    ''' first PAN row's amount is shown, and not its PAN text.
    ''' </summary>
    Private Sub FillDataTOPageTest()
        Cursor = Cursors.WaitCursor

        MsgBox("PRN : " & txtPRN.Text)
        MsgBox("BSRCode : " & txtBSRCode.Text)
        ' The deposit date is output only when the masked text parses as a date. It is then
        ' rewritten in the dd-MMM-yyyy pattern.
        If IsDate(mskDateOFDeposit.Text) = True Then
            MsgBox("Date of Deposite : " & CDate(mskDateOFDeposit.Text).ToString("dd-MMM-yyyy"))
        End If
        ' Val reads the leading number, and the format pads it to five digits: "123" becomes
        ' "00123". Non-numeric text gives 0, so it becomes "00000".
        MsgBox("Challan No : " & Format(Val(txtChallanNo.Text), "00000"))
        ' The amount is skipped when it is zero, negative or non-numeric. Otherwise it gets
        ' exactly two decimals: 1500 becomes "1500.00".
        If Val(txtChallanAmount.Text) > 0 Then
            MsgBox("Challan Amount : " & Format(Val(txtChallanAmount.Text), "############.00"))
        End If

        If txtPAN1.Text <> "" Then
            MsgBox("PAN  Amount : " & Format(Val(txtAmount1.Text), "############.00"))
        End If

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the challan values into the form named dedkyc on the page currently loaded in
    ''' frmWebTDSCPC's WebBrowser. Each input is addressed by name through the DOM. The page must
    ''' already contain that form. This overload does not submit anything.
    ''' </summary>
    Sub FillDataTOPage()
        Cursor = Cursors.WaitCursor

        frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("token").value = txtPRN.Text
        frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("bsr").value = txtBSRCode.Text
        If IsDate(mskDateOFDeposit.Text) = True Then
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("dtoftaxdep").value = CDate(mskDateOFDeposit.Text).ToString("dd-MMM-yyyy")
        End If
        ' The challan serial is always written, padded to five digits. The date and amount are
        ' written only when valid and positive.
        frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("csn").value = Format(Val(txtChallanNo.Text), "00000")
        If Val(txtChallanAmount.Text) > 0 Then
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("chlnamt").value = Format(Val(txtChallanAmount.Text), "############.00")
        End If

        ' The three PAN rows are independent. A row is filled only if its PAN box has text, and
        ' its amount is then written alongside it with two decimals.
        If txtPAN1.Text <> "" Then
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("pan1").value = txtPAN1.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("amt1").value = Format(Val(txtAmount1.Text), "############.00")
        End If
        If txtPAN2.Text <> "" Then
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("pan2").value = txtPAN2.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("amt2").value = Format(Val(txtAmount2.Text), "############.00")
        End If
        If txtPAN3.Text <> "" Then
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("pan3").value = txtPAN3.Text
            frmWebTDSCPC.WebBrowser1.Document.Forms("dedkyc").DomElement("amt3").value = Format(Val(txtAmount3.Text), "############.00")
        End If
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Uses the same field mapping as the WebBrowser overload, but the driver types each value into
    ''' the element with the given id. After the fields, the KYC button is clicked.
    ''' </summary>
    Public Sub FillDataTOPage(ByRef driver As DriverForAutomation)
        Cursor = Cursors.WaitCursor

        Call driver.PerformsendKeysById("token", txtPRN.Text)
        Call driver.PerformsendKeysById("bsr", txtBSRCode.Text)

        If IsDate(mskDateOFDeposit.Text) = True Then
            Call driver.PerformsendKeysById("dtoftaxdep", CDate(mskDateOFDeposit.Text).ToString("dd-MMM-yyyy"))
        End If
        Call driver.PerformsendKeysById("csn", Format(Val(txtChallanNo.Text), "00000"))
        If Val(txtChallanAmount.Text) > 0 Then
            Call driver.PerformsendKeysById("chlnamt", Format(Val(txtChallanAmount.Text), "############.00"))
        End If

        If txtPAN1.Text <> "" Then
            Call driver.PerformsendKeysById("pan1", txtPAN1.Text)
            Call driver.PerformsendKeysById("amt1", Format(Val(txtAmount1.Text), "############.00"))
        End If
        If txtPAN2.Text <> "" Then
            Call driver.PerformsendKeysById("pan2", txtPAN2.Text)
            Call driver.PerformsendKeysById("amt2", Format(Val(txtAmount2.Text), "############.00"))
        End If
        If txtPAN3.Text <> "" Then
            Call driver.PerformsendKeysById("pan3", txtPAN3.Text)
            Call driver.PerformsendKeysById("amt3", Format(Val(txtAmount3.Text), "############.00"))
        End If

        ' The click comes after every value has been sent, so the page receives the complete form.
        ' The button is located by id through an XPath expression.
        Call driver.PerformXPath("//*[@id='clickKYC']")

        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Ensures the shared TDS_ComputationChallan table exists. Unlike the transaction table, its
    ''' name does not depend on the year; FY is kept as a column instead.
    ''' </summary>
    Private Sub CheckTDSComputationChallanTable()
        On Error GoTo L1

        Call DataGateway.CheckDatabaseConnection

        Dim strSQL As String
        Dim strTableName As String

        strTableName = "TDS_ComputationChallan"

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim rs As SqlClient.SqlDataReader
            rs = GetReader(strSQL)
            ' When the table already exists, only the FormType column is added to it.
            If rs.HasRows Then
                rs.Close()
                ' The error handler is replaced by Resume Next before the ALTER. A failing ALTER,
                ' for example when FormType is already present, then neither jumps to L1 nor stops
                ' the sub.
                On Error Resume Next
                strSQL = "Alter Table " & strTableName & " Add [FormType] [nvarchar](10) NULL"
                Call RunSqlResumeNext(strSQL)

            Else
                rs.Close()
                ' A newly created table already includes FormType, so the ALTER above only matters
                ' for tables that already exist.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                    "[ChallanID] [bigint] IDENTITY(1,1) NOT NULL," &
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
                    "[MinorHead] [nvarchar](50) NULL," &
                    "[Interest2] [float] NULL," &
                    "[Other2] [float] NULL," &
                    "[MajorHead] [nvarchar](50) NULL," &
                    "[Utilization] [float] NULL," &
                    "[PendingBalance] [float] NULL," &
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
                    "[FormType] [nvarchar](10) NULL," &
                                    "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED (" &
                                    "[ChallanID] ASC " &
                                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                Call RunSqlResumeNext(strSQL)

            End If
        Else
            ' The MySQL branch relies on IF NOT EXISTS and issues no ALTER. Here FormType is only
            ' present when this statement creates the table.
            strSQL = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(" &
                    "ChallanID  bigint NOT NULL AUTO_INCREMENT," &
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
                    "MinorHead nvarchar(50) NULL," &
                    "Interest2 Double NULL," &
                    "Other2 Double NULL," &
                    "MajorHead nvarchar(50) NULL," &
                    "Utilization Double NULL," &
                    "PendingBalance Double NULL," &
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
                    "FormType nvarchar(10) NULL " &
                                "," & "PRIMARY KEY (`ChallanID`)" &
                                ");"
            Call RunSqlResumeNext(strSQL)

        End If
Exit Sub
L1:
        MsgBox("Error at frmTDSCPCQuicklinks : CheckTDSComputationChallanTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
L0:
    End Sub

    ''' <summary>
    ''' Button1 runs only the message-box preview, not the actual page filling.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Call FillDataTOPageTest()

    End Sub

    ''' <summary>
    ''' Opens the tutorial document through explorer, which hands the web address to the system's
    ''' default handler. Any failure of Shell is ignored.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        On Error Resume Next
        Shell("explorer http://contents.tdscpc.gov.in/docs/e-Tutorial%20-%20Request%20for%20Resolution.pdf", AppWinStyle.MaximizedFocus, False)
    End Sub

    ''' <summary>
    ''' Opens the grievance page in the external browser chosen by strWebbrowser. It types the
    ''' stored user id and password, and the TAN from frmAssesseeIndex, into the login fields by id.
    ''' </summary>
    Sub RequestForResolutionByChrome()

        Dim driver As New DriverForAutomation(strWebbrowser)
        Try

        Call driver.Navigate("https://www.tdscpc.gov.in/app/ded/loggrievance.xhtml")

        Call driver.PerformsendKeysById("userId", txtUserID.Text)
        Call driver.PerformsendKeysById("psw", txtPassword.Text)
        Call driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        ' Loops while the browser's address does not contain the grievance page, and leaves if the
        ' address becomes empty. DoEvents keeps the form responsive while it waits.
        While driver.Url.Contains("https://www.tdscpc.gov.in/app/ded/loggrievance.xhtml") = False
            If driver.Url = "" Then
                ' Exit Sub inside Try still runs the Finally block, so the driver is disposed on
                ' this path too.
                Exit Sub
            End If
            Application.DoEvents()
        End While

        Finally
        ' Cleanup uses the same browser kind that was passed to the constructor. It runs on normal
        ' exit, early exit and exceptions alike.
        Call driver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
    ''' <summary>
    ''' Entry point for the resolution link. It stops on an expired demo licence or missing login
    ''' details. It hands over to RequestForResolutionByChrome when an external browser is
    ''' configured, and otherwise drives the embedded browser in frmWebTDSCPC.
    ''' </summary>
    Private Sub lblRequestForResolution_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblRequestForResolution.LinkClicked
        On Error GoTo L1
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("your demo version expired. this link will not work." & vbNewLine & "contact Example Softworks Co. - 555-0100", MsgBoxStyle.Information)
            GoTo L0
        End If
        blnTANRegistration = False
        Dim struserid As String
        Dim strPass As String
        struserid = txtUserID.Text
        strPass = txtPassword.Text

        ' Both the user id and the password are required. If either is empty the user is told and
        ' the sub ends at L0.
        If struserid = "" Or strPass = "" Then
            MsgBox("You have not given Login A/c Details in master for TRACES Login on www.tdscpc.gov.in. Please provide the details.", MsgBoxStyle.Information)
            GoTo L0
        End If
        ' A non-empty strWebbrowser selects the automation path. GoTo L0 then keeps the embedded
        ' browser from also being opened.
        If strWebbrowser <> "" Then
            Call RequestForResolutionByChrome()
            GoTo L0
        End If
        ' From here on errors are ignored instead of reported. A missing page element leaves that
        ' field unset, and the remaining statements still run.
        On Error Resume Next

        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = True
        frmWebTDSCPC.WebBrowser1.Navigate("https://www.tdscpc.gov.in/app/ded/loggrievance.xhtml")
        ' There are two waits: first until the browser is no longer busy, then until the document
        ' reports Complete. The loginForm elements below are read only after both loops end.
        ' DoEvents keeps the UI responsive meanwhile.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ' Checks the element named ded in loginForm before the credentials are filled in.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("ded").Checked = True

        ' onchange is invoked after setting each value, so the page's own handler for that field
        ' runs as it would after typing.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").value = struserid.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("userId").onchange()

        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").value = strPass.ToString
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("psw").onchange()

        ' The TAN box gets no onchange call of its own. Instead, the userId change event is raised
        ' once more after it is filled.
        frmWebTDSCPC.WebBrowser1.Document.Forms("loginForm").DomElement("tanpan").value = frmAssesseeIndex.txtTAN.Text


        frmWebTDSCPC.WebBrowser1.Document.GetElementById("userId").RaiseEvent("onchange")

L0:
        Exit Sub
L1:
        MsgBox("Error at frmTDSCPCQuickLinks : lblRequestForResolution_LinkClicked " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Follows the same login steps as RequestForResolutionByChrome, but on the grievance tracking
    ''' page. It waits for an address containing that page, leaves early on an empty address, and
    ''' disposes the driver in Finally on every exit.
    ''' </summary>
    Sub ResolutionTrackingByChrome()

        Dim driver As New DriverForAutomation(strWebbrowser)
        Try

        Call driver.Navigate("https://www.tdscpc.gov.in/app/ded/grievancetracking.xhtml")

        Call driver.PerformsendKeysById("userId", txtUserID.Text)
        Call driver.PerformsendKeysById("psw", txtPassword.Text)
        Call driver.PerformsendKeysById("tanpan", frmAssesseeIndex.txtTAN.Text)

        While driver.Url.Contains("https://www.tdscpc.gov.in/app/ded/grievancetracking.xhtml") = False
            If driver.Url = "" Then
                Exit Sub
            End If
            Application.DoEvents()
        End While

        Finally
        Call driver.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

End Class
