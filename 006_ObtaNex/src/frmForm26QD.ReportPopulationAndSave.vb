' Fills a Crystal Reports document from this form's controls, saves the same data to a header
' table and a payment-details table, creates those tables on SQL Server or MySQL when they are
' missing, and resets the input controls. Saving first reads the rows for the current assessee,
' financial year and month, deletes them, then writes the form as new rows through a data table,
' writing the read rows back when a write fails. SaveForm26QD records its outcome in
' blnSaveFailed, which the Save button handler reads right after the call. Both the report filler
' and the save read sheet rows 0 through NonEmptyRowCount - 1, columns 0 to 4, in the same order.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmForm26QD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to False at the start of each SaveForm26QD run and to True on any failed write or
    ''' trapped error, so it only describes the most recent save.
    ''' </summary>
    Private blnSaveFailed As Boolean

    ''' <summary>
    ''' Copies form values into named text objects of ReportToView and splits the total payment into
    ''' place-value pieces written as words.
    ''' </summary>
    Private Sub Populate26QD()

        ' A failing SetCrText, for example for a field name the report does not contain, is
        ' skipped and filling goes on with the next field.
        On Error Resume Next
        Call SetCrText(ReportToView, "txtFY", lblFY.Text)

        Call SetCrText(ReportToView, "txtFY", lblFY.Text)

        ' The first option writes "0020" and the second "0021"; with neither checked, the field
        ' keeps whatever the report already held.
        If (optMajor1.Checked = True) Then
            Call SetCrText(ReportToView, "txtMajorHeadCode", "0020")
        ElseIf (optMajor2.Checked = True) Then
            Call SetCrText(ReportToView, "txtMajorHeadCode", "0021")

        End If
        Call SetCrText(ReportToView, "txtMinorHeadCode", "800")

        Call SetCrText(ReportToView, "txtPAN", txtPayerPAN.Text)
        Call SetCrText(ReportToView, "txtPANCategory", cboPayerPANCategory.Text)
        Call SetCrText(ReportToView, "txtPANStatus", cboPayerPANCategory.Text)

        Call SetCrText(ReportToView, "txtBuyerName", txtPayerFullName.Text)
        ' Address parts are joined with commas as they are, so empty parts leave adjacent commas
        ' in the printed text.
        Call SetCrText(ReportToView, "txtBuyerAddress", txtPayerPremises.Text & "," & txtPayerFlat.Text & "," & txtPayerRoad.Text & "," & txtPayerCity.Text & "," & cboPayerState.Text)
        Call SetCrText(ReportToView, "txtBuyerPIN", txtPayerPIN.Text)
        Call SetCrText(ReportToView, "txtBuyerMobile", txtPayerMobileNo.Text)
        Call SetCrText(ReportToView, "txtBuyerEmailID", txtPayerEmail.Text)

        Call SetCrText(ReportToView, "txtPANOfSeller", txtPayeePAN.Text)
        Call SetCrText(ReportToView, "txtSellerPANCatagory", cboPayeePANCategory.Text)
        Call SetCrText(ReportToView, "txtSellerPANStatus", cboPayeePANCategory.Text)

        Call SetCrText(ReportToView, "txtSellerName", txtPayeeFullName.Text)
        Call SetCrText(ReportToView, "txtSellerAddress", txtPayeePremises.Text & "," & txtPayeeFlat.Text & "," & txtPayeeRoad.Text & "," & txtPayeeCity.Text & "," & cboPayeeState.Text)
        Call SetCrText(ReportToView, "txtSellerPIN", txtPayeePIN.Text)
        Call SetCrText(ReportToView, "txtSMobile", txtPayeeMobileNo.Text)
        Call SetCrText(ReportToView, "txtSEmailId", txtPayeeEmail.Text)

        Call SetCrText(ReportToView, "txtAgreementDate", txtContactDate.Text)
        Call SetCrText(ReportToView, "txtTotValueOfConsideration", txtPaymentCreadit.Text)

        Dim lnI As Integer
        ' More than five payment rows do not fit the report's numbered fields, so a single
        ' "Details as attached" line is shown instead; with five or fewer, that line is hidden and
        ' the numbered fields are filled.
        If sprPaymentDetails_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtDetails", "Details as attached")
        Else
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = True
            ' Sheet row N goes to the fields suffixed N + 1, e.g. row 0 fills txtAmountPaid1 and
            ' txtDeductionDate1; Val turns blank or non-numeric cells into 0.
            For lnI = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                Call SetCrText(ReportToView, "txtAmountPaid" & (lnI + 1), Val(sprPaymentDetails_Sheet1.Cells(lnI, 0).Value))
                Call SetCrText(ReportToView, "txtDateOfPayement" & (lnI + 1), sprPaymentDetails_Sheet1.Cells(lnI, 1).Text)
                Call SetCrText(ReportToView, "txtDeductionRate" & (lnI + 1), Val(sprPaymentDetails_Sheet1.Cells(lnI, 2).Value))
                Call SetCrText(ReportToView, "txtTaxDeductedAtSource" & (lnI + 1), Val(sprPaymentDetails_Sheet1.Cells(lnI, 3).Value))
                Call SetCrText(ReportToView, "txtDeductionDate" & (lnI + 1), sprPaymentDetails_Sheet1.Cells(lnI, 4).Text)
            Next
        End If
        Call SetCrText(ReportToView, "txtDateOfDeposit", txtDepositDate.Text)
        ' Only one of the two boxes is marked, the simultaneous one taking priority; if neither is
        ' checked, neither report field is set.
        If chkSimultaneousetax.Checked = True Then
            Call SetCrText(ReportToView, "chkSetax", "ü")
        ElseIf chketaxPayment.Checked = True Then
            Call SetCrText(ReportToView, "chketax", "ü")
        End If
        Call SetCrText(ReportToView, "txtTDS", txtTDS.Text)
        Call SetCrText(ReportToView, "txtInterest", txtInterest.Text)
        Call SetCrText(ReportToView, "txtFee", txtFee.Text)
        Call SetCrText(ReportToView, "txtTotalPayement", txtTotalPayment.Text)
        Call SetCrText(ReportToView, "txtAckNo", txtAckNo.Text)
        Dim tmpstr As String
        Dim lnSpcPos As Integer

        ' Example for 12345678: crores get 1, lakhs 23, thousands 45, hundreds 6, tens 7 and units
        ' 8, each step taking Int of the remainder divided by its place value and then subtracting
        ' that share. Tens receive the single digit 7, not 70.
        lnReminderTax = Val(txtTotalPayment.Text)
        lnTaxPartDigits = Int(lnReminderTax / 10000000)

        ' Unlike the other places, a zero crore count leaves txtCorores untouched rather than
        ' writing "--".
        If lnTaxPartDigits > 0 Then
            tmpstr = AmtPartToWords(lnTaxPartDigits)
            ' InStr gives the 1-based position of the first space or 0 when none, so for the
            ' crore, lakh and thousand places only the text before the first space of the words is
            ' printed.
            lnSpcPos = InStr(1, tmpstr, " ", vbTextCompare)
            If lnSpcPos <> 0 Then
                Call SetCrText(ReportToView, "txtCorores", Microsoft.VisualBasic.Left(tmpstr, lnSpcPos - 1))
            Else
                Call SetCrText(ReportToView, "txtCorores", tmpstr)
            End If
        End If

        ' The remainder is now below one crore, so the lakh count is at most 99.
        lnReminderTax = lnReminderTax - lnTaxPartDigits * 10000000
        lnTaxPartDigits = Int(lnReminderTax / 100000)
        If lnTaxPartDigits > 0 Then
            tmpstr = AmtPartToWords(lnTaxPartDigits)
            lnSpcPos = InStr(1, tmpstr, " ", vbTextCompare)
            If lnSpcPos <> 0 Then
                Call SetCrText(ReportToView, "txtLakhs", Microsoft.VisualBasic.Left(tmpstr, lnSpcPos - 1))
            Else
                Call SetCrText(ReportToView, "txtLakhs", tmpstr)
            End If
        Else
            Call SetCrText(ReportToView, "txtLakhs", "--")
        End If
        lnReminderTax = lnReminderTax - lnTaxPartDigits * 100000
        lnTaxPartDigits = Int(lnReminderTax / 1000)

        If lnTaxPartDigits > 0 Then
            tmpstr = AmtPartToWords(lnTaxPartDigits)
            lnSpcPos = InStr(1, tmpstr, " ", vbTextCompare)
            If lnSpcPos <> 0 Then
                Call SetCrText(ReportToView, "txtThousands", Microsoft.VisualBasic.Left(tmpstr, lnSpcPos - 1))
            Else
                Call SetCrText(ReportToView, "txtThousands", tmpstr)
            End If
        Else
            Call SetCrText(ReportToView, "txtThousands", "--")

        End If
        ' From here each count is a single digit, and the hundreds, tens and units places print
        ' the full words text with no trimming.
        lnReminderTax = lnReminderTax - lnTaxPartDigits * 1000
        lnTaxPartDigits = Int(lnReminderTax / 100)
        If lnTaxPartDigits > 0 Then
            Call SetCrText(ReportToView, "txtHundreds", AmtPartToWords(lnTaxPartDigits))
        Else
            Call SetCrText(ReportToView, "txtHundreds", "--")
        End If
        lnReminderTax = lnReminderTax - lnTaxPartDigits * 100
        lnTaxPartDigits = Int(lnReminderTax / 10)
        If lnTaxPartDigits > 0 Then
            Call SetCrText(ReportToView, "txtTens", AmtPartToWords(lnTaxPartDigits))
        Else
            Call SetCrText(ReportToView, "txtTens", "--")
        End If
        lnReminderTax = lnReminderTax - lnTaxPartDigits * 10
        ' After the tens are removed the remainder is the units digit; any fraction from a decimal
        ' total stays in it, since no Int is applied here.
        If lnReminderTax > 0 Then
            Call SetCrText(ReportToView, "txtUnits", AmtPartToWords(lnReminderTax))
        Else
            Call SetCrText(ReportToView, "txtUnits", "--")
        End If
    End Sub

    ''' <summary>
    ''' FarPoint raises Advance when the user moves past the edge of the sheet; only forward
    ''' movement adds a row, so entering payments can continue past the last row with the keyboard.
    ''' </summary>
    Private Sub sprPaymentDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPaymentDetails.Advance
        If e.AdvanceNext = True Then
            sprPaymentDetails_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' SaveForm26QD traps its own errors, so the button is enabled again whatever the outcome.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Call SaveForm26QD()
        btnSave.Enabled = True
        ' SaveForm26QD shows its own error box and does not rethrow, so this message appears
        ' only when the save did not fail.
        If Not blnSaveFailed Then MsgBox("Data Saved Successfully")
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form26QD exists, using a catalog lookup suited to the configured database engine
    ''' before creating it.
    ''' </summary>
    Private Sub CheckForm26QDTable()
        On Error GoTo L1
        Dim strsql As String

        If Not blnIsMySql Then
            strsql = "Select * from sys.Tables where name ='TDS_Form26QD'"
            Dim dtrSQL As SqlDataReader
            dtrSQL = Connect.GetReader(strsql)
            ' The reader is closed on both paths before any further command, since an open
            ' SqlDataReader keeps its connection busy.
            If dtrSQL.HasRows Then
                dtrSQL.Close()
                Exit Sub
            Else
                dtrSQL.Close()
                ' The column names here must match those assigned in SaveForm26QD, which fills
                ' rows by name from a select on this table.
                strsql = "CREATE TABLE [dbo].[TDS_Form26QD]([AssesseeNo] [bigint] NOT NULL, " &
                "[FY] [nvarchar](10) NULL,[ForMonth] [nvarchar](max) NULL,[TaxApplicableCode] [bit] NULL,[PayerPAN] [nvarchar](50) NULL," &
                "[PayerPANCatagory] [nvarchar](max) NULL,[PayerName] [nvarchar](max) NULL,[PayerPremises] [nvarchar](max) NULL,[PayerFlat] [nvarchar](100) NULL," &
                "[PayerRoad] [nvarchar](max) NULL,[PayerCity] [nvarchar](max) NULL,[PayerState] [nvarchar](max) NULL, [PayerPIN] [nvarchar](6) NULL,[PayerMobileNo] [nvarchar](20) NULL," &
                "[PayerEmailID] [nvarchar](max) NULL, [PayeePAN] [nvarchar](10) NULL,[PayeePANCatagory] [nvarchar](max) NULL,[PayeeName] [nvarchar](max) NULL," &
                "[PayeePremises] [nvarchar](max) NULL,[PayeeFlat] [nvarchar](100) NULL,[PayeeRoad] [nvarchar](max) NULL,[PayeeCity] [nvarchar](max) NULL,[PayeeState] [nvarchar](max) NULL,[PayeePIN] [nvarchar](6) NULL," &
                "[PayeeEmailID] [nvarchar](max) NULL,[PayeeMobileNo] [nvarchar](20) NULL,[NatureOfPayment] [nvarchar](50) NULL,[TotalAmtCreadit] [float] NULL,[Deduction197] [text] NULL,[Deduction197Amt] [float] NULL," &
                "[AgreementDate] [text] NULL,[TotalValueContract] [float] NULL,[PaymentMode] [nvarchar](max) NULL,[TotalAmtPaid] [float] NULL,[TDS] [float] NULL," &
                "[TDSRate] [float] NULL,[Interest] [float] NULL,[Fee] [float] NULL,[TotalPayement] [float] NULL,[AckNo] [nvarchar](max) NULL) ON [PRIMARY] " &
                "TEXTIMAGE_ON [PRIMARY]"
                Call Connect.RunSqlResumeNext(strsql)

            End If
        Else
            ' The schema name is quote-doubled before being placed in the literal; an empty result
            ' string means the table is absent.
            strsql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='TDS_Form26QD'"
            If Connect.Getsqlvalue(strsql, Nothing).ToString <> "" Then Exit Sub
            ' IF NOT EXISTS also makes this create harmless if the table appears between the
            ' lookup and this statement.
            strsql = "CREATE TABLE  IF NOT EXISTS TDS_Form26QD(AssesseeNo bigint NOT NULL," &
                " FY nvarchar(10) NULL,ForMonth nvarchar(500) NULL,TaxApplicableCode bit NULL,PayerPAN nvarchar(50) NULL,PayerPANCatagory nvarchar(500) NULL," &
                "PayerName nvarchar(500) NULL,PayerPremises nvarchar(500) NULL,PayerFlat nvarchar(100) NULL," &
                "PayerRoad nvarchar(500) NULL,PayerCity nvarchar(500) NULL,PayerState nvarchar(500) NULL, PayerPIN nvarchar(6) NULL,PayerMobileNo nvarchar(20) NULL," &
                "PayerEmailID nvarchar(500) NULL, PayeePAN nvarchar(10) NULL,PayeePANCatagory nvarchar(500) NULL,PayeeName nvarchar(500) NULL," &
                "PayeePremises nvarchar(500) NULL,PayeeFlat nvarchar(100) NULL,PayeeRoad nvarchar(500) NULL,PayeeCity nvarchar(500) NULL,PayeeState nvarchar(500) NULL,PayeePIN nvarchar(6) NULL," &
                "PayeeEmailID nvarchar(500) NULL,PayeeMobileNo nvarchar(20) NULL,NatureOfPayment nvarchar(50) NULL,TotalAmtCreadit Double NULL,Deduction197 text NULL,Deduction197Amt Double NULL," &
                "AgreementDate text NULL,TotalValueContract Double NULL,PaymentMode nvarchar(500) NULL,TotalAmtPaid Double NULL,TDS Double NULL," &
                "TDSRate Double NULL,Interest Double NULL,Fee Double NULL,TotalPayement Double NULL,AckNo nvarchar(500) NULL)"
            Call Connect.RunSqlResumeNext(strsql)
        End If
L0:
        Exit Sub
' Any trapped error is shown to the user and the method then exits through L0 without retrying.
L1:
        MsgBox("Error at frmForm26QD : checkForm26QDTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Ensures TDS_Form26QDDetails exists; unlike the header check, the MySQL path has no catalog
    ''' lookup and relies on IF NOT EXISTS alone.
    ''' </summary>
    Private Sub CheckForm26QDDetailsTable()
        On Error GoTo L1
        Dim strsql As String

        If Not blnIsMySql Then
            strsql = "Select * from sys.Tables where name ='TDS_Form26QDDetails'"
            Dim dtrSQL As SqlDataReader
            dtrSQL = Connect.GetReader(strsql)
            If dtrSQL.HasRows Then
                dtrSQL.Close()
                Exit Sub
            Else
                dtrSQL.Close()
                strsql = "CREATE TABLE [dbo].[TDS_Form26QDDetails]([AssesseeNo] [bigint] NOT NULL," _
                  & "[FY] [nvarchar](10) NULL,[ForMonth] [nvarchar](max) NULL,[AmtPaid] [float] NULL,[DateOfPayment] [text] NULL," _
                  & "[Rate] [float] NULL,[AmountOfTaxDeducted] [float] NULL,[DateOfDeduction] [text] NULL) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                Call Connect.RunSqlResumeNext(strsql)

            End If
        Else
            strsql = "CREATE TABLE IF NOT EXISTS TDS_Form26QDDetails(AssesseeNo bigint NOT NULL," _
                  & "FY nvarchar(10) NULL,ForMonth nvarchar(500) NULL,AmtPaid Double NULL,DateOfPayment text NULL," _
                  & "Rate Double NULL,AmountOfTaxDeducted Double NULL,DateOfDeduction text NULL)"
            Call Connect.RunSqlResumeNext(strsql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm26QD: checkForm26QDDetailsTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

    ''' <summary>
    ''' Replaces the stored header row and payment rows for the current assessee, FY and month with
    ''' what the form holds.
    ''' </summary>
    Private Sub SaveForm26QD()
        ' An error at any step jumps to L1 and skips every later step. Rows read before each
        ' delete are written back for a table whose new rows were not written.
        On Error GoTo L1
        ' Cleared first so that a failure from an earlier save does not suppress the success
        ' message for this one.
        blnSaveFailed = False
        Dim dtbADV As DataTable
        Dim drADV As DataRow
        Dim strsql As String

        ' The snapshot query is derived from this text by swapping "delete From" for "Select *
        ' From"; Replace is case-sensitive by default, so the wording must stay exactly as written
        ' for both to target the same rows.
        strsql = "delete From TDS_Form26QD Where AssesseeNo = " & lnAssesseeNo.ToString() & " And FY = '" & Replace(Me.lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Me.cboMonth.Text, "'", "''") & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strsql, "delete From", "Select * From"))
        ' RunSql's result is kept so the error handler only writes the snapshot back when the
        ' delete actually went through.
        Dim blnDeleted As Boolean = Connect.RunSql(strsql)

        ' After the delete this normally returns no rows; it supplies the column schema for NewRow
        ' and the command text UpdateDataSet uses to write the table.
        strsql = "Select * From TDS_Form26QD Where AssesseeNo = " & lnAssesseeNo.ToString() & " And FY = '" & Replace(Me.lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Me.cboMonth.Text, "'", "''") & "'"
        dtbADV = Connect.GetTable(strsql)

        drADV = dtbADV.NewRow()
        drADV("AssesseeNo") = lnAssesseeNo
        drADV("FY") = Me.lblFY.Text
        drADV("ForMonth") = Me.cboMonth.Text

        ' With neither option checked TaxApplicableCode stays DBNull in the new row.
        If optMajor1.Checked = True Then
            drADV("TaxApplicableCode") = True
        ElseIf optMajor2.Checked = True Then
            drADV("TaxApplicableCode") = False
        End If
        drADV("PayerPAN") = Me.txtPayerPAN.Text
        drADV("PayerPANCatagory") = Me.cboPayerPANCategory.Text
        drADV("PayerName") = Me.txtPayerFullName.Text
        drADV("PayerPremises") = Me.txtPayerPremises.Text
        drADV("PayerFlat") = Me.txtPayerFlat.Text
        drADV("PayerRoad") = Me.txtPayerRoad.Text
        drADV("PayerCity") = Me.txtPayerCity.Text
        drADV("PayerState") = Me.cboPayerState.Text
        drADV("PayerPIN") = Me.txtPayerPIN.Text
        drADV("PayerMobileNo") = Me.txtPayerMobileNo.Text
        drADV("PayerEmailID") = Me.txtPayerEmail.Text
        drADV("PayeePAN") = Me.txtPayeePAN.Text
        drADV("PayeePANCatagory") = Me.cboPayeePANCategory.Text
        drADV("PayeeName") = Me.txtPayeeFullName.Text
        drADV("PayeePremises") = Me.txtPayeePremises.Text
        drADV("PayeeFlat") = Me.txtPayeeFlat.Text
        drADV("PayeeRoad") = Me.txtPayeeRoad.Text
        drADV("PayeeCity") = Me.txtPayeeCity.Text
        drADV("PayeeState") = Me.cboPayeeState.Text
        drADV("PayeePIN") = Me.txtPayeePIN.Text
        drADV("PayeeEmailID") = Me.txtPayeeEmail.Text
        drADV("PayeeMobileNo") = Me.txtPayeeMobileNo.Text
        drADV("NatureOfPayment") = Me.cboTypeofPayment.Text
        ' Val yields 0 for empty or non-numeric text, so blank amount boxes are stored as 0, not
        ' NULL.
        drADV("TotalAmtCreadit") = Val(Me.txtPaymentCreadit.Text)
        drADV("Deduction197") = Me.cbo197deduct.Text
        drADV("Deduction197Amt") = Val(Me.txtDeduction197.Text)
        drADV("AgreementDate") = Me.txtContactDate.Text
        drADV("TotalValueContract") = Val(Me.txtTotalvalue.Text)
        ' Like TaxApplicableCode, PaymentMode stays DBNull when neither box is checked.
        If chkSimultaneousetax.Checked Then
            drADV("PaymentMode") = True
        ElseIf Me.chketaxPayment.Checked = True Then
            drADV("PaymentMode") = False
        End If

        drADV("TotalAmtPaid") = Val(Me.txtTotalAmtPaid.Text)
        drADV("TDS") = Val(Me.txtTDS.Text)
        drADV("TDSRate") = Val(Me.txtTDSPer.Text)
        drADV("Interest") = Val(Me.txtInterest.Text)
        drADV("Fee") = Val(Me.txtFee.Text)
        drADV("TotalPayement") = Val(Me.txtTotalPayment.Text)

        drADV("AckNo") = Me.txtAckNo.Text


        dtbADV.Rows.Add(drADV)

        ' A False result means the new header row was not written, so the rows read before the
        ' delete are put back and the save is marked failed; execution still continues to the
        ' details.
        If Not Connect.UpdateDataSet(strsql, dtbADV) Then blnSaveFailed = True : Connect.RestoreRows(strsql, dtOld)
        blnDeleted = False ' the main row is written or put back

        Dim lnI As Short

        ' Written with a capital "Delete From" so the Replace below, which matches case, builds
        ' the matching select.
        strsql = "Delete From TDS_Form26QDDetails Where AssesseeNo = " & lnAssesseeNo.ToString() & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Me.cboMonth.Text, "'", "''") & "' "
        Dim dtOldDetails As DataTable = Connect.GetTable(Replace(strsql, "Delete From", "Select * From"))
        Dim blnDetailsDeleted As Boolean = Connect.RunSql(strsql)

        strsql = "Select * From TDS_Form26QDDetails Where AssesseeNo = " & lnAssesseeNo.ToString() & " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Me.cboMonth.Text, "'", "''") & "' "
        dtbADV = New DataTable
        dtbADV = Connect.GetTable(strsql)

        ' Each non-empty sheet row becomes one detail row; with no payment rows the old details
        ' are still deleted and nothing new is written.
        For lnI = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
            drADV = dtbADV.NewRow()
            drADV("AssesseeNo") = lnAssesseeNo.ToString()
            drADV("FY") = Me.lblFY.Text
            drADV("ForMonth") = Me.cboMonth.Text
            drADV("AmtPaid") = Val(sprPaymentDetails_Sheet1.Cells(lnI, 0).Value)
            drADV("DateOfPayment") = sprPaymentDetails_Sheet1.Cells(lnI, 1).Text
            drADV("Rate") = Val(sprPaymentDetails_Sheet1.Cells(lnI, 2).Value)
            drADV("AmountOfTaxDeducted") = Val(sprPaymentDetails_Sheet1.Cells(lnI, 3).Value)
            drADV("DateOfDeduction") = sprPaymentDetails_Sheet1.Cells(lnI, 4).Text
            dtbADV.Rows.Add(drADV)
        Next
        ' Same write-or-restore step as for the header, using the details snapshot.
        If Not Connect.UpdateDataSet(strsql, dtbADV) Then blnSaveFailed = True : Connect.RestoreRows(strsql, dtOldDetails)

L0:
        Exit Sub
' Reached from any step that raises; each snapshot is written back only when its delete succeeded
' and that table's new rows had not been handled yet, both decided by the two flags.
L1:
        MsgBox("Error at frmForm26QD : SaveForm26QD " & vbCrLf & Err.Description, vbInformation)
        blnSaveFailed = True
        If blnDeleted Then Connect.RestoreRows(strsql, dtOld)
        If blnDetailsDeleted Then Connect.RestoreRows(strsql, dtOldDetails)
        Resume L0
    End Sub
    ''' <summary>
    ''' Resets the party, address, contract and total fields to blanks or input-mask placeholders;
    ''' the payment-details sheet, option buttons, check boxes, month and 197 deduction fields keep
    ''' their values.
    ''' </summary>
    Private Sub ClearForm()

        ' Ten underscores fill the PAN box's placeholder pattern, matching the nvarchar(10) width
        ' of PayeePAN.
        Me.txtPayerPAN.Text = "__________"
        Me.txtPayeePAN.Text = "__________"

        Me.cboPayerPANCategory.SelectedIndex = -1
        Me.cboPayeePANCategory.SelectedIndex = -1

        Me.txtPayerFullName.Text = ""
        Me.txtPayeeFullName.Text = ""

        Me.txtPayerPremises.Text = ""
        Me.txtPayeePremises.Text = ""

        Me.txtPayerFlat.Text = ""
        Me.txtPayeeFlat.Text = ""

        Me.txtPayerRoad.Text = ""
        Me.txtPayeeRoad.Text = ""

        Me.txtPayerCity.Text = ""
        Me.txtPayeeCity.Text = ""

        Me.cboPayerState.SelectedIndex = -1
        Me.cboPayeeState.SelectedIndex = -1

        Me.txtPayerPIN.Text = ""
        Me.txtPayeePIN.Text = ""

        Me.txtPayerEmail.Text = ""
        Me.txtPayeeEmail.Text = ""

        Me.txtPayerMobileNo.Text = ""
        Me.txtPayeeMobileNo.Text = ""


        Me.txtContactDate.Text = "__/__/____"
        Me.txtPaymentCreadit.Text = ""
        ' The deposit date is set to today rather than blanked, in day/month/year form.
        Me.txtDepositDate.Text = Date.Today.ToString("dd/MM/yyyy")


        Me.txtTotalAmtPaid.Text = ""
        Me.txtTDS.Text = ""
        Me.txtInterest.Text = ""
        Me.txtFee.Text = ""
        Me.txtTotalPayment.Text = ""
        Me.txtAmtInWords.Text = ""
        Me.txtAckNo.Text = ""
        Me.txtTotalvalue.Text = ""

        Me.cboTypeofPayment.SelectedIndex = -1
    End Sub

End Class
