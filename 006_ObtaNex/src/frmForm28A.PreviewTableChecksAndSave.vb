' Builds the Form 28A print preview and stores the form's main record. The preview button loads a
' Crystal report into the shared ReportToView. Populate28A fills the report's two subreports from
' the TDS_Form28APG and TDS_Form28AShareIncome tables, and fills its text fields directly from the
' form's controls; the finished report is then handed to frmPreview. The three check methods
' create each Form 28A table when it is missing, using a SQL Server or MySQL variant chosen by
' blnIsMySql. SaveForm28A runs checkForm28ATable first, then replaces the assessee's stored row
' with one built from the controls, setting blnSaveFailed on any failure.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient


Partial Public Class frmForm28A
    Inherits System.Windows.Forms.Form


#Region " Preview code "

    ''' <summary>
    ''' Any error raised here or in the steps it calls jumps to Err_Handler. Err_Handler shows the
    ''' message and leaves without opening the preview. Populate28A traps its own errors, so those
    ''' never reach this handler.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click

On Error GoTo Err_Handler
        Dim oPgMargins As PageMargins
        ' The license check runs before anything is loaded. Only the ETDS_STANDARD product is
        ' stopped, and only when blnETDSStandard is False and the license is LIC_VERSION. Every
        ' other product falls through the empty Case Else and continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If

        ' Margins are saved through AddUpdateMargin only when the user changed them. The values
        ' shown in the text boxes are still applied to this preview below, whether or not they
        ' were saved.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form28A", Val(Me.txtLeft.Text), Val(Me.txtTop.Text))
        End If

        ' ReportToView is shared, so the report from any earlier preview is closed and disposed
        ' before a new document replaces it. This releases the earlier report's resources rather
        ' than leaving them to the garbage collector.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument

        ' The .rpt file is found relative to the executable's folder. A missing file makes Load
        ' throw, which goes to Err_Handler.
        ReportToView.Load(Application.StartupPath & "\Reports\Form28A.rpt", OpenReportMethod.OpenReportByDefault)
        ' This must run after Load because Populate28A opens subreports and report objects of the
        ' loaded document.
        Call Populate28A()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' The margin boxes hold millimetres, and Crystal page margins are in twips. There are
        ' about 56.7 twips per millimetre (1440 per inch divided by 25.4). For example, 10 in
        ' txtLeft gives a left margin of 567 twips. Text that is not numeric becomes 0 through
        ' Val.
        oPgMargins.leftMargin = Val(Me.txtLeft.Text) * 56.7
        oPgMargins.topMargin = Val(Me.txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(oPgMargins)

        ' The viewer gets the same ReportToView instance, so that instance must stay open while
        ' the preview form shows it.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Exit_Err:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm28A:btnPreview_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err

    End Sub


    ''' <summary>
    ''' Fills the report in three ways: both subreports get DataTables read from the database, the
    ''' scalar fields are copied from the form's controls, and the two grid sections are either
    ''' listed row by row or replaced by an attachment note. The form's unsaved values are previewed
    ''' as typed, because nothing here reads TDS_Form28A.
    ''' </summary>
    Private Sub Populate28A()
        ' With Resume Next, a statement that fails is skipped and the next one runs. A report
        ' object name missing from the .rpt therefore leaves that field unset without stopping the
        ' fill.
        On Error Resume Next
        Dim strSQL As String

        Dim tblFirstTable As New DataTable
        ' AssesseeNo is placed into the SQL unquoted, taken from the label text, so the label must
        ' hold a number. Any single quote in the assessment year is doubled so the year stays
        ' inside its string literal, e.g. 2010'11 becomes 2010''11.
        strSQL = "SELECT  * from TDS_Form28APG  Form28APG  Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "' "
        tblFirstTable = GetTable(strSQL)

        Dim tblSecondTable As New DataTable
        strSQL = "SELECT  * from TDS_Form28AShareIncome  Form28AShareIncome  Where AssesseeNo = " & Me.lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "' "
        tblSecondTable = GetTable(strSQL)

        ' Each subreport gets its logon before its data source. Both subreports use the same
        ' strUserID and strPassword.
        ReportToView.OpenSubreport("Form28APG").SetDatabaseLogon(strUserID, strPassword)
        ReportToView.OpenSubreport("Form28APG").SetDataSource(tblFirstTable)

        ReportToView.OpenSubreport("Form28AShareIncome").SetDatabaseLogon(strUserID, strPassword)
        ReportToView.OpenSubreport("Form28AShareIncome").SetDataSource(tblSecondTable)

        SetCrText(ReportToView, "txtAODetails", txtAODetails.Text)
        SetCrText(ReportToView, "txtDate", txtDate.Text)
        SetCrText(ReportToView, "txtCase", txtCase.Text)
        SetCrText(ReportToView, "txtNoticeAY", txtNoticeAY.Text)
        ' Text that IsDate rejects, such as an unfilled mask, prints as an empty field instead of
        ' as raw text.
        If IsDate(txtNoticeDate.Text) = True Then
            SetCrText(ReportToView, "txtNoticeDate", txtNoticeDate.Text)
        Else
            SetCrText(ReportToView, "txtNoticeDate", "")
        End If

        If IsDate(txtServiceDate.Text) = True Then
            SetCrText(ReportToView, "txtServiceDate", txtServiceDate.Text)
        Else
            SetCrText(ReportToView, "txtServiceDate", "")

        End If

        SetCrText(ReportToView, "txtRespectAY", txtRespectAY.Text)
        SetCrText(ReportToView, "txtFiledOn", mskFiledOn.Text)
        SetCrText(ReportToView, "txtReason", txtReason.Text)
        SetCrText(ReportToView, "txtRelevantAY", txtRelevantAY.Text)
        SetCrText(ReportToView, "txtIncomeSalary", txtIncomeSalary.Text)
        SetCrText(ReportToView, "txtIncomeCG", txtIncomeCG.Text)
        SetCrText(ReportToView, "txtIncomeHP", txtIncomeHP.Text)
        SetCrText(ReportToView, "txtIncomePG", txtIncomePG.Text)

        ' A grid with more than three non-empty rows prints only the "Details as attached" line. A
        ' grid with three rows or fewer hides that line and fills numbered fields instead.
        If sprProfitGains_Sheet1.NonEmptyRowCount > 3 Then
            ReportToView.ReportDefinition.Sections("Form28A1").ReportObjects("txtProfitGainAsAttach").ObjectFormat.EnableSuppress = False
            SetCrText(ReportToView, "txtProfitGainAsAttach", "Details as attached")
        Else
            ReportToView.ReportDefinition.Sections("Form28A1").ReportObjects("txtProfitGainAsAttach").ObjectFormat.EnableSuppress = True
            ' Row index n fills fields with suffix n+1. For example, two non-empty rows set
            ' txtName1/txtAddress1/txtPGfromBussiness1 and
            ' txtName2/txtAddress2/txtPGfromBussiness2, and fields for row 3 are never set. An
            ' empty grid sets no fields.
            For intCtr As Integer = 0 To sprProfitGains_Sheet1.NonEmptyRowCount() - 1
                SetCrText(ReportToView, "txtName" & intCtr + 1, sprProfitGains_Sheet1.Cells(intCtr, 0).Text)
                SetCrText(ReportToView, "txtAddress" & intCtr + 1, sprProfitGains_Sheet1.Cells(intCtr, 1).Text)
                SetCrText(ReportToView, "txtPGfromBussiness" & intCtr + 1, sprProfitGains_Sheet1.Cells(intCtr, 2).Text)

            Next
        End If

        ' The firm-share grid follows the same rule with four columns per row: name, address,
        ' registered, and share, written to txtFirmName1 through txtFirmShare3 at most.
        If sprFirmShare_Sheet1.NonEmptyRowCount > 3 Then
            ReportToView.ReportDefinition.Sections("Form28A1").ReportObjects("txtFirmShareAsAttach").ObjectFormat.EnableSuppress = False
            SetCrText(ReportToView, "txtFirmShareAsAttach", "Details as attached")
        Else
            ReportToView.ReportDefinition.Sections("Form28A1").ReportObjects("txtFirmShareAsAttach").ObjectFormat.EnableSuppress = True
            For intCtr As Integer = 0 To sprFirmShare_Sheet1.NonEmptyRowCount() - 1
                SetCrText(ReportToView, "txtFirmName" & intCtr + 1, sprFirmShare_Sheet1.Cells(intCtr, 0).Text)
                SetCrText(ReportToView, "txtFirmAddress" & intCtr + 1, sprFirmShare_Sheet1.Cells(intCtr, 1).Text)
                SetCrText(ReportToView, "txtFirmRegistered" & intCtr + 1, sprFirmShare_Sheet1.Cells(intCtr, 2).Text)
                SetCrText(ReportToView, "txtFirmShare" & intCtr + 1, sprFirmShare_Sheet1.Cells(intCtr, 3).Text)
            Next
        End If

        SetCrText(ReportToView, "txtIncomeAPO", txtIncomeAPO.Text)
        SetCrText(ReportToView, "txtTotalABC", txtTotalABC.Text)
        SetCrText(ReportToView, "txtDividend", txtDividend.Text)
        SetCrText(ReportToView, "txtInterest", txtInterest.Text)
        SetCrText(ReportToView, "txtOtherIncome", txtOtherIncome.Text)
        SetCrText(ReportToView, "txtTotalOtherIncome", txtTotalOtherIncome.Text)
        SetCrText(ReportToView, "txtAggregateTotal", txtAggregateTotal.Text)
        SetCrText(ReportToView, "txtCarriedFwdLoss", txtCarriedFwdLoss.Text)
        SetCrText(ReportToView, "txtDedChapVIA", txtDedChapVIA.Text)
        SetCrText(ReportToView, "txtAdvanceTax", txtAdvanceTax.Text)
        SetCrText(ReportToView, "txtAgricultureIncome", txtAgricultureIncome.Text)
        SetCrText(ReportToView, "txtGrossIncome", txtGrossIncome.Text)
        SetCrText(ReportToView, "txtShareFrFirm", txtShareFrFirm.Text)
        SetCrText(ReportToView, "txtShareFrAOP", txtShareFrAOP.Text)
        SetCrText(ReportToView, "txtInterestOnSecurity", txtInterestOnSecurity.Text)
        SetCrText(ReportToView, "txtOtherItems", txtOtherItems.Text)
        SetCrText(ReportToView, "txtTotalAmt", txtTotalAmt.Text)
        SetCrText(ReportToView, "txtExcess", txtExcess.Text)
        SetCrText(ReportToView, "txtTaxUS192", txtTaxUS192.Text)
        SetCrText(ReportToView, "txtNetIncometax", txtNetIncometax.Text)
        SetCrText(ReportToView, "txtIncomeReliefAmt", txtIncomeReliefAmt.Text)
        SetCrText(ReportToView, "txtNetPayableAmt", txtNetPayableAmt.Text)
        SetCrText(ReportToView, "txtTaxPaid", txtTaxPaid.Text)
        SetCrText(ReportToView, "txtBalancePayable", txtBalancePayable.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        ' A date that is not a valid date prints blank in txtDate1. The same text was already sent
        ' unchecked to txtDate above.
        If IsDate(txtDate.Text) = True Then
            SetCrText(ReportToView, "txtDate1", txtDate.Text)
        Else
            SetCrText(ReportToView, "txtDate1", "")
        End If

    End Sub
#End Region

#Region "checkTableExists"

    ''' <summary>
    ''' Creates TDS_Form28A if it is missing. On SQL Server, sys.Tables is queried by name first,
    ''' and CREATE runs only when no row comes back. MySQL relies on CREATE TABLE IF NOT EXISTS
    ''' instead. Both column lists name the same columns in the same order; SQL Server uses
    ''' nvarchar(max)/float and MySQL uses nvarchar(500)/Double.
    ''' </summary>
    Private Sub checkForm28ATable()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim objReader As SqlDataReader
        Dim strTableName As String
        CheckDatabaseConnection()
        strTableName = "TDS_Form28A"
        If blnIsMySql = False Then

            ' The name is compared without a schema, so a table of this name in any schema counts
            ' as existing.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            objReader = GetReader(strSQL)

            If objReader.HasRows = True Then
                ' The reader is closed on both branches before returning or running CREATE, so no
                ' reader is left open when RunSql issues the next command.
                objReader.Close()
                Exit Sub
            Else
                objReader.Close()
                ' AY here is nvarchar(50), while the two detail tables below use nvarchar(20).
                ' NoticeDate, ServiceDate and FormDate are text columns, so dates are stored
                ' exactly as typed.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                      "[AssesseeNo] [bigint] NOT NULL,[AY] [nvarchar](50) NULL,[AODetails] [nvarchar](max) NULL,[Cases] [nvarchar](max) NULL," & _
                      "[NoticeAY] [nvarchar](max) NULL,[NoticeDate] [text] NULL,[ServiceDate] [text] NULL,[RespectAY] [nvarchar](20) NULL,[FiledOn] [nvarchar](20) NULL," & _
                      "[RelevantAY] [nvarchar](20) NULL,[IncomeSalary] [float] NULL,[IncomeCG] [float] NULL,[IncomeHP] [float] NULL," & _
                      "[IncomePG] [float] NULL,[IncomeAPO] [float] NULL,[TotalABC] [float] NULL,[Dividend] [float] NULL,[Interest] [float] NULL," & _
                      "[OtherIncome] [float] NULL,[TotalOtherIncome] [float] NULL,[CarriedFwdLoss] [float] NULL,[DedChapVIA] [float] NULL,[AdvanceTax] [float] NULL," & _
                      "[AgricultureIncome] [float] NULL,[GrossIncome] [float] NULL,[ShareFrFirm] [float] NULL,[ShareFrAOP] [float] NULL," & _
                      "[InterestOnSecurity] [float] NULL,[OtherItems] [float] NULL,[TotalAmt] [float] NULL,[Excess] [float] NULL," & _
                      "[TaxUS192] [float] NULL,[NetIncometax] [float] NULL,[IncomeReliefAmt] [float] NULL,[NetPayableAmt] [float] NULL," & _
                      "[TaxPaid] [float] NULL,[BalancePayable] [float] NULL,[Place] [nvarchar](max) NULL,[FormDate] [text] NULL,[reason] [nvarchar](max) NULL" & _
                    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            ' Running this on every call is harmless, because IF NOT EXISTS makes it do nothing
            ' once the table exists.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,AODetails nvarchar(500) NULL," & _
                    "Cases nvarchar(500) NULL,NoticeAY nvarchar(500) NULL,NoticeDate text NULL,ServiceDate text NULL,RespectAY nvarchar(20) NULL," & _
                    "FiledOn nvarchar(20) NULL,RelevantAY nvarchar(20) NULL,IncomeSalary Double NULL,IncomeCG Double NULL,IncomeHP Double NULL," & _
                    "IncomePG Double NULL,IncomeAPO Double NULL,TotalABC Double NULL,Dividend Double NULL,Interest Double NULL,OtherIncome Double NULL," & _
                    "TotalOtherIncome Double NULL,CarriedFwdLoss Double NULL,DedChapVIA Double NULL,AdvanceTax Double NULL,AgricultureIncome Double NULL," & _
                    "GrossIncome Double NULL,ShareFrFirm Double NULL,ShareFrAOP Double NULL,InterestOnSecurity Double NULL,OtherItems Double NULL," & _
                    "TotalAmt Double NULL,Excess Double NULL,TaxUS192 Double NULL,NetIncometax Double NULL,IncomeReliefAmt Double NULL,NetPayableAmt Double NULL," & _
                    "TaxPaid Double NULL,BalancePayable Double NULL,Place nvarchar(500) NULL,FormDate text NULL,reason nvarchar(500) NULL)"
            RunSql(strSQL)
        End If

Exit_Err:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm28A: checkForm28ATable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err
    End Sub

    ''' <summary>
    ''' Same existence-check pattern as checkForm28ATable, for the table that Populate28A reads into
    ''' the Form28AShareIncome subreport. Column names such as RegistationORnot must stay as spelled
    ''' to match the existing tables.
    ''' </summary>
    Private Sub checkForm28AShareIncomeTable()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim objReader As SqlDataReader
        Dim strTableName As String
        CheckDatabaseConnection()
        strTableName = "TDS_Form28AShareIncome"
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            objReader = GetReader(strSQL)

            If objReader.HasRows = True Then
                objReader.Close()
                Exit Sub
            Else
                objReader.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NOT NULL," & _
                    "[AY] [nvarchar](20) NULL," & _
                    "[FirmName] [nvarchar](max) NULL,[FirmAddress] [nvarchar](max) NULL," & _
                    "[RegistationORnot] [nvarchar](max) NULL," & _
                    "[ShareIncome] [float] NULL " & _
                    ") ON [PRIMARY]"
                RunSql(strSQL)

            End If
        Else
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(20) NULL,FirmName nvarchar(500) NULL," & _
                   "FirmAddress nvarchar(500) NULL,RegistationORnot nvarchar(500) NULL,ShareIncome Double NULL )"
            RunSql(strSQL)
        End If

Exit_Err:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm28A: checkForm28AShareIncomeTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err

    End Sub

    ''' <summary>
    ''' Same pattern for TDS_Form28APG, the source of the Form28APG subreport, with one ProfitGain
    ''' amount per name and address.
    ''' </summary>
    Private Sub checkForm28APGTable()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim objReader As SqlDataReader
        Dim strTableName As String
        CheckDatabaseConnection()
        strTableName = "TDS_Form28APG"
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            objReader = GetReader(strSQL)

            If objReader.HasRows = True Then
                objReader.Close()
                Exit Sub
            Else
                objReader.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NOT NULL,[AY] [nvarchar](20) NULL,[Name] [nvarchar](max) NULL,[Address] [nvarchar](max) NULL," & _
                    "[ProfitGain] [float] NULL) ON [PRIMARY]"
                RunSql(strSQL)
            End If
        Else
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(20) NULL," & _
                   "Name nvarchar(500) NULL,Address nvarchar(500) NULL,ProfitGain Double NULL)"
            RunSql(strSQL)
        End If
Exit_Err:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm28A: checkForm28APGTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err

    End Sub

    ''' <summary>
    ''' Replaces the stored Form 28A row for lnAssesseeNo with one row built from the controls. Any
    ''' failure sets blnSaveFailed so the caller can tell the save did not complete. The table check
    ''' runs first so that the SELECT below has a table to read its columns from.
    ''' </summary>
    Private Sub SaveForm28A()
        On Error GoTo Err_Handler

        Dim strSQL As String
        Dim dstable As New DataTable
        Dim drRowSelected As DataRow
        Dim blnFound As Boolean = False
        CheckDatabaseConnection()
        Call checkForm28ATable()

        ' The stored rows are cleared from the table, so it is only used to get the column schema
        ' for NewRow.
        strSQL = "Select * From TDS_Form28A Where AssesseeNo = " & lnAssesseeNo.ToString & "" : dstable = GetTable(strSQL)
        dstable.Clear()

        ' The new row takes its columns from the fetched schema. Each Item name below must
        ' therefore match a column created by checkForm28ATable, otherwise the assignment raises
        ' and goes to Err_Handler.
        drRowSelected = dstable.NewRow()
        ' The assessee number is stored from lnAssesseeNo, not from lblAssesseeNo, which is the
        ' value Populate28A queries by.
        drRowSelected.Item("AssesseeNo") = lnAssesseeNo.ToString
        drRowSelected.Item("AY") = Me.cboAssessmentYear.Text
        drRowSelected.Item("AODetails") = Me.txtAODetails.Text
        drRowSelected.Item("Cases") = Me.txtCase.Text
        drRowSelected.Item("NoticeAY") = Me.txtNoticeAY.Text
        drRowSelected.Item("NoticeDate") = Me.txtNoticeDate.Text
        drRowSelected.Item("ServiceDate") = Me.txtServiceDate.Text
        drRowSelected.Item("RespectAY") = Me.txtRespectAY.Text

        drRowSelected.Item("FiledOn") = Me.mskFiledOn.Text

        drRowSelected.Item("RelevantAY") = Me.txtRelevantAY.Text
        ' Val reads the leading number in the text, so an empty or non-numeric box is stored as 0.
        ' For example, "12.5" gives 12.5 and "abc" gives 0. Text columns such as dates and place
        ' are stored unconverted.
        drRowSelected.Item("IncomeSalary") = Val(Me.txtIncomeSalary.Text)
        drRowSelected.Item("IncomeCG") = Val(Me.txtIncomeCG.Text)
        drRowSelected.Item("IncomeHP") = Val(Me.txtIncomeHP.Text)
        drRowSelected.Item("IncomePG") = Val(Me.txtIncomePG.Text)
        drRowSelected.Item("IncomeAPO") = Val(Me.txtIncomeAPO.Text)
        drRowSelected.Item("TotalABC") = Val(Me.txtTotalABC.Text)

        drRowSelected.Item("Dividend") = Val(Me.txtDividend.Text)
        drRowSelected.Item("Interest") = Val(Me.txtInterest.Text)
        drRowSelected.Item("OtherIncome") = Val(Me.txtOtherIncome.Text)
        drRowSelected.Item("TotalOtherIncome") = Val(Me.txtTotalOtherIncome.Text)
        drRowSelected.Item("CarriedFwdLoss") = Val(Me.txtCarriedFwdLoss.Text)
        drRowSelected.Item("DedChapVIA") = Val(Me.txtDedChapVIA.Text)
        drRowSelected.Item("AdvanceTax") = Val(Me.txtAdvanceTax.Text)
        drRowSelected.Item("AgricultureIncome") = Val(Me.txtAgricultureIncome.Text)
        drRowSelected.Item("GrossIncome") = Val(Me.txtGrossIncome.Text)
        drRowSelected.Item("ShareFrFirm") = Val(Me.txtShareFrFirm.Text)
        drRowSelected.Item("ShareFrAOP") = Val(Me.txtShareFrAOP.Text)
        drRowSelected.Item("InterestOnSecurity") = Val(Me.txtInterestOnSecurity.Text)
        drRowSelected.Item("OtherItems") = Val(Me.txtOtherItems.Text)
        drRowSelected.Item("TotalAmt") = Val(Me.txtTotalAmt.Text)
        drRowSelected.Item("Excess") = Val(Me.txtExcess.Text)
        drRowSelected.Item("TaxUS192") = Val(Me.txtTaxUS192.Text)
        drRowSelected.Item("NetIncometax") = Val(Me.txtNetIncometax.Text)
        drRowSelected.Item("IncomeReliefAmt") = Val(Me.txtIncomeReliefAmt.Text)
        drRowSelected.Item("NetPayableAmt") = Val(Me.txtNetPayableAmt.Text)
        drRowSelected.Item("TaxPaid") = Val(Me.txtTaxPaid.Text)

        drRowSelected.Item("BalancePayable") = Val(Me.txtBalancePayable.Text)
        drRowSelected.Item("Place") = Me.txtPlace.Text
        drRowSelected.Item("FormDate") = Me.txtDate.Text

        drRowSelected.Item("reason") = Me.txtReason.Text
        dstable.Rows.Add(drRowSelected)

        ' The delete removes every stored row for this assessee, whatever its AY. The row built
        ' above is then the only one left for them.
        RunSql("delete From TDS_Form28A Where AssesseeNo = " & lnAssesseeNo.ToString & "")
        ' UpdateDataSet gets the same SELECT that produced the schema, so the added row is
        ' inserted into TDS_Form28A. A False return sets blnSaveFailed without showing a message.
        If Not UpdateDataSet(strSQL, dstable) Then blnSaveFailed = True

    Exit_Err:
        Exit Sub
    ' Any earlier error, including one during the delete, shows the method name and sets
    ' blnSaveFailed before exiting.
    Err_Handler:
        MsgBox("Error at frmForm28A : SaveForm28A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        blnSaveFailed = True
        Resume Exit_Err
    End Sub

#End Region

End Class
