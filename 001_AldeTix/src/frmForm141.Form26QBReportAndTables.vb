' Fills the report held in ReportToView from the transferee, transferor, property and payment
' controls on this form. It also spells the total payment out in words by Indian place values, and
' grows the payment grid as the user moves past its last row. Two methods make sure the "Form
' 26QB" and "Form 26QB Details" tables exist on SQL Server or MySQL, adding newer columns to
' existing tables. SaveForm26QB writes one row into "Form 26QB" and expects the
' TransferorResident, Lumpsum and Installment columns that the table check creates or adds.
' Populate26QB shares lnReminderTax and lnTaxPartDigits, which are declared outside it, so they
' keep whatever value it last left in them.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    Private Sub Populate26QB()
        ' Any failing SetCrText call, for example one naming a report object that does not exist,
        ' is skipped silently and the next line runs, so the report can come out partly filled
        ' with no message.
        On Error Resume Next
        Call SetCrText(ReportToView, "txtFY", lblFY.Text)

        Call SetCrText(ReportToView, "txtFY", lblFY.Text)

        ' The option buttons choose the major head code; if neither is checked, txtMajorHeadCode
        ' is left as it is in the report. The minor head code below is always the fixed "800".
        If optMajor1.Checked = True Then
            Call SetCrText(ReportToView, "txtMajorHeadCode", "0020")
        ElseIf optMajor2.Checked = True Then
            Call SetCrText(ReportToView, "txtMajorHeadCode", "0021")
        End If
        Call SetCrText(ReportToView, "txtMinorHeadCode", "800")

        Call SetCrText(ReportToView, "txtPAN", txtTransfereePAN.Text)
        Call SetCrText(ReportToView, "txtPANCategory", cboTransfereePANCategory.Text)
        Call SetCrText(ReportToView, "txtPANStatus", cboTransfereePANCategory.Text)
        Call SetCrText(ReportToView, "txtBuyerName", txtTransfereeFullName.Text)
        ' The address parts are joined with commas even when some are blank, so an empty premises
        ' and flat with road "MG Road", city "Pune" and state "MH" prints as ",,MG Road,Pune,MH".
        Call SetCrText(ReportToView, "txtBuyerAddress", txtTransfereePremises.Text & "," & txtTransfereeFlat.Text & "," & txtTransfereeRoad.Text & "," & txtTransfereeCity.Text & "," & cboTransfereeState.Text)
        Call SetCrText(ReportToView, "txtBuyerPIN", txtTransfereePIN.Text)
        Call SetCrText(ReportToView, "txtBuyerMobile", txtTransfereeMobileNo.Text)
        Call SetCrText(ReportToView, "txtBuyerEmailID", txtTransfereeEmail.Text)
        ' Index 0 puts the mark character in the Yes box and index 1 in the No box; with no
        ' selection (index -1) neither box is written.
        If cboTransferee.SelectedIndex = 0 Then
            Call SetCrText(ReportToView, "txtBuyerYes", "ü")
        ElseIf cboTransferee.SelectedIndex = 1 Then
            Call SetCrText(ReportToView, "txtBuyerNo", "ü")
        End If
        Call SetCrText(ReportToView, "txtPANOfSeller", txtTransferorPAN.Text)
        Call SetCrText(ReportToView, "txtSellerPANCatagory", cboTransferorPANCategory.Text)
        Call SetCrText(ReportToView, "txtSellerPANStatus", cboTransferorPANCategory.Text)
        Call SetCrText(ReportToView, "txtSellerName", txtTransferorFullName.Text)
        Call SetCrText(ReportToView, "txtSellerAddress", txtTransferorPremises.Text & "," & txtTransferorFlat.Text & "," & txtTransferorRoad.Text & "," & txtTransferorCity.Text & "," & cboTransferorState.Text)
        Call SetCrText(ReportToView, "txtSellerPIN", txtTransferorPIN.Text)
        Call SetCrText(ReportToView, "txtSMobile", txtTransferorMobileNo.Text)
        Call SetCrText(ReportToView, "txtSEmailId", txtTransferorEmail.Text)
        ' Same Yes/No rule as for the transferee, driven by the transferor combo's selected index.
        If cboTransferor.SelectedIndex = 0 Then
            Call SetCrText(ReportToView, "txtSellerYes", "ü")
        ElseIf cboTransferor.SelectedIndex = 1 Then

            Call SetCrText(ReportToView, "txtSellerNo", "ü")
        End If
        Call SetCrText(ReportToView, "txtAddressOfProTransferred", txtPropertyPremises.Text & "," & txtPropertyFlat.Text & "," & txtPropertyRoad.Text & "," & txtPropertyCity.Text & "," & cboPropertyState.Text)
        Call SetCrText(ReportToView, "txtPropertyPIN", txtPropertyPIN.Text)
        Call SetCrText(ReportToView, "txtAgreementDate", txtAgreementDate.Text)
        Call SetCrText(ReportToView, "txtTotValueOfConsideration", txtTotalConsideration.Text)
        Call SetCrText(ReportToView, "txtPayement", cboPayementType.Text)

        Dim Details As String
        Dim lnPos As Integer


        ' The report has numbered slots for payment rows. With more than five non-empty grid rows,
        ' the numbered fields are left unwritten and the unsuppressed txtDetails shows "Details as
        ' attached" instead. With five or fewer, txtDetails is hidden and each row fills its own
        ' slot.
        If sprPaymentDetails_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtDetails", "Details as attached")
        Else
            ReportToView.ReportDefinition.Sections("DetailSection1").ReportObjects("txtDetails").ObjectFormat.EnableSuppress = True
            For I As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                ' Val turns the cell value into a number, so text that does not begin with digits
                ' prints as 0. The date columns are passed through as displayed text.
                Call SetCrText(ReportToView, "txtAmountPaid" & CStr(I + 1), Val(sprPaymentDetails_Sheet1.Cells(I, 0).Value))
                Call SetCrText(ReportToView, "txtDateOfPayement" & CStr(I + 1), sprPaymentDetails_Sheet1.Cells(I, 1).Text)
                Call SetCrText(ReportToView, "txtDeductionRate" & CStr(I + 1), Val(sprPaymentDetails_Sheet1.Cells(I, 2).Value))
                Call SetCrText(ReportToView, "txtTaxDeductedAtSource" & CStr(I + 1), Val(sprPaymentDetails_Sheet1.Cells(I, 3).Value))
                Call SetCrText(ReportToView, "txtDeductionDate" & CStr(I + 1), sprPaymentDetails_Sheet1.Cells(I, 4).Text)
            Next
        End If
        Call SetCrText(ReportToView, "txtDateOfDeposit", txtDepositDate.Text)
        ' Only one payment mode box is marked. The simultaneous e-tax option wins if both are
        ' checked, and nothing is marked if neither is.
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

        '-------------Amount in Words--------------------------

        lnReminderTax = Val(txtTotalPayment.Text)


        ' The total is split by Indian place values: crores (10,000,000), lakhs (100,000),
        ' thousands, hundreds, tens and units. For 12,345,678 this gives crores 1, lakhs 23,
        ' thousands 45, hundreds 6, tens 7 and units 8. Unlike the later places, a zero crore
        ' count writes nothing to txtCorores rather than "--".
        lnTaxPartDigits = Int(lnReminderTax / 10000000)
        If lnTaxPartDigits > 0 Then
            Details = AmtPartToWords(lnTaxPartDigits)
            ' Only the text before the first space returned by AmtPartToWords goes into the field;
            ' if there is no space, the whole text is used. Left needs lnPos - 1 because InStr is
            ' 1-based.
            lnPos = InStr(1, Details, " ", CompareMethod.Text)
            If lnPos <> 0 Then
                Call SetCrText(ReportToView, "txtCorores", Microsoft.VisualBasic.Left(Details, lnPos - 1))
            Else
                Call SetCrText(ReportToView, "txtCorores", Details)
            End If

        End If


        ' Each step subtracts the part just printed before dividing by the next place value.
        ' Continuing 12,345,678: 12,345,678 - 10,000,000 = 2,345,678, and Int(2,345,678 / 100,000)
        ' = 23 lakhs.
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10000000)
        lnTaxPartDigits = Int(lnReminderTax / 100000)
        If lnTaxPartDigits > 0 Then
            Details = AmtPartToWords(lnTaxPartDigits)
            lnPos = InStr(1, Details, " ", CompareMethod.Text)
            If lnPos <> 0 Then
                Call SetCrText(ReportToView, "txtLakhs", Microsoft.VisualBasic.Left(Details, lnPos - 1))
            Else
                Call SetCrText(ReportToView, "txtLakhs", Details)
            End If
        Else
            Call SetCrText(ReportToView, "txtLakhs", "--")
        End If


        ' 2,345,678 - 2,300,000 = 45,678, so Int(45,678 / 1,000) = 45 thousands. A zero count at
        ' this place or any later one prints "--".
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100000)
        lnTaxPartDigits = Int(lnReminderTax / 1000)
        If lnTaxPartDigits > 0 Then
            Details = AmtPartToWords(lnTaxPartDigits)
            lnPos = InStr(1, Details, " ", CompareMethod.Text)
            If lnPos <> 0 Then
                Call SetCrText(ReportToView, "txtThousands", Microsoft.VisualBasic.Left(Details, lnPos - 1))
            Else
                Call SetCrText(ReportToView, "txtThousands", Details)
            End If
        Else
            Call SetCrText(ReportToView, "txtThousands", "--")
        End If

        ' 45,678 - 45,000 = 678 gives 6 hundreds. Unlike the crore, lakh and thousand fields, the
        ' hundreds, tens and units fields receive AmtPartToWords' full text without cutting at the
        ' first space.
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 1000)
        lnTaxPartDigits = Int(lnReminderTax / 100)
        If lnTaxPartDigits > 0 Then
            Call SetCrText(ReportToView, "txtHundreds", AmtPartToWords(lnTaxPartDigits))
        Else
            Call SetCrText(ReportToView, "txtHundreds", "--")
        End If

        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 100)
        ' The tens field gets the single digit, 7 for 678, not 70, so the report shows one word
        ' per place.
        lnTaxPartDigits = Int(lnReminderTax / 10)
        If lnTaxPartDigits > 0 Then
            Call SetCrText(ReportToView, "txtTens", AmtPartToWords(lnTaxPartDigits))
        Else
            Call SetCrText(ReportToView, "txtTens", "--")
        End If


        ' After removing the tens, what is left (8 in the example) is the units figure.
        lnReminderTax = lnReminderTax - (lnTaxPartDigits * 10)
        If lnReminderTax > 0 Then
            Call SetCrText(ReportToView, "txtUnits", AmtPartToWords(lnReminderTax))
        Else
            Call SetCrText(ReportToView, "txtUnits", "--")
        End If
    End Sub
    ''' <summary>
    ''' Advance fires when keyboard navigation tries to move past the edge of the sheet. Moving
    ''' forward adds a row, so the user can keep entering payments without a fixed row limit. Moving
    ''' backward does nothing.
    ''' </summary>
    Private Sub sprPaymentDetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPaymentDetails.Advance
        If e.AdvanceNext Then
            With sprPaymentDetails_Sheet1
                .RowCount += 1
            End With
        End If
    End Sub
    ''' <summary>
    ''' Makes sure "Form 26QB" exists with every column SaveForm26QB writes. It creates the table
    ''' when it is missing and otherwise adds the newer columns. The SQL Server or MySQL path is
    ''' chosen by blnIsMySql.
    ''' </summary>
    Private Sub checkForm26QBTable()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim strTableName As String = "Form 26QB"
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            ' Checks sys.Tables by name. The reader is closed on both branches before any other
            ' statement runs, because an open SqlDataReader keeps its connection busy.
            Dim dr As System.Data.SqlClient.SqlDataReader = GetReader(strSQL)
            If dr.HasRows Then
                dr.Close()
                ' These ALTERs run on every call, so after the first call the columns already
                ' exist. They go through RunSqlResumeNext rather than RunSql, which is used for
                ' the CREATE.
                strSQL = "Alter Table [" & strTableName & "] add  TransferorResident [nvarchar](200) NULL"
                Call RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTableName & "] add Lumpsum [nvarchar](200) NULL"
                Call RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTableName & "] add  Installment [nvarchar](200) NULL"
                Call RunSqlResumeNext(strSQL)
            Else
                dr.Close()
                ' The table name contains a space, so it must stay in square brackets here and in
                ' every query against it. AssesseeNo is the only NOT NULL column, and there is no
                ' key, so uniqueness per assessee, year, month and PAN pair rests on SaveForm26QB
                ' deleting before it inserts.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                " [AssesseeNo] [bigint] NOT NULL, " & _
                "[FY] [nvarchar](10) NULL," & _
                "[ForMonth] [nvarchar](max) NULL," & _
                "[TaxApplicableCode] [bit] NULL," & _
                "[TransfereePAN] [nvarchar](50) NULL," & _
                "[TransfereePANCatagory] [nvarchar](max) NULL," & _
                "[TransfereeName] [nvarchar](max) NULL," & _
                "[MoreThanOneTransferee] [nvarchar](max) NULL," & _
                "[TransfereePremises] [nvarchar](max) NULL," & _
                "[TransfereeFlat] [nvarchar](100) NULL," & _
                 "[TransfereeRoad] [nvarchar](max) NULL," & _
                 "[TransfereeCity] [nvarchar](max) NULL," & _
                 "[TransfereeState] [nvarchar](max) NULL, " & _
                "[TransfereePIN] [nvarchar](6) NULL," & _
                 "[TransfereeMobileNo] [nvarchar](20) NULL," & _
                 "[TransfereeEmailID] [nvarchar](max) NULL, " & _
                "[TransferorResident] [nvarchar](max) NULL," & _
                "[TransferorPAN] [nvarchar](10) NULL," & _
                "[TransferorPANCatagory] [nvarchar](max) NULL," & _
                "[MoreThanOneTransferor] [nvarchar](max) NULL," & _
                "[TransferorName] [nvarchar](max) NULL," & _
                "[TransferorPremises] [nvarchar](max) NULL," & _
                "[TransferorFlat] [nvarchar](100) NULL," & _
                 "[TransferorRoad] [nvarchar](max) NULL," & _
                 "[TransferorCity] [nvarchar](max) NULL," & _
                  "[TransferorState] [nvarchar](max) NULL," & _
                  "[TransferorPIN] [nvarchar](6) NULL," & _
                "[TransferorEmailID] [nvarchar](max) NULL," & _
                 "[TransferorMobileNo] [nvarchar](20) NULL," & _
                  "[propertyType] [nvarchar](max) NULL," & _
               "[PropertyPremises] [nvarchar](max) NULL," & _
                "[PropertyFlat] [nvarchar](100) NULL," & _
                "[PropertyRoad] [nvarchar](max) NULL," & _
                "[PropertyCity] [nvarchar](max) NULL," & _
                "[PropertyState] [nvarchar](max) NULL," & _
                "[PropertyPIN] [nvarchar](6) NULL," & _
                "[AgreementDate] [text] NULL," & _
                "[TotalConsideration] [float] NULL," & _
                "[PaymentType] [nvarchar](max) NULL," & _
                "[Lumpsum] [nvarchar](max) NULL," & _
                "[Installment] [nvarchar](max) NULL," & _
                "[DepositDate] [text] NULL," & _
                "[PaymentMode] [nvarchar](max) NULL," & _
                "[TotalAmtPaid] [float] NULL," & _
                "[TDS] [float] NULL," & _
                "[TDSRate] [float] NULL," & _
                "[Interest] [float] NULL," & _
                "[Fee] [float] NULL," & _
                "[TotalPayement] [float] NULL," & _
                "[AckNo] [nvarchar](max) NULL" & _
                        ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                Call RunSql(strSQL)
            End If
        Else
            ' MySQL needs the schema name as well as the table name to find the table in
            ' information_schema.tables. A non-empty result means the table exists.
            strSQL = "SELECT Table_name from information_schema.tables " & _
                               " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                ' These statements go through RunSql, and any error jumps to Err_Handler, which
                ' shows a message and leaves the method. Statements after the one that failed are
                ' then not run on that call.
                strSQL = "Alter Table `" & strTableName & "` Modify TaxApplicableCode nvarchar(200) NULL"
                Call RunSql(strSQL)
                strSQL = "Alter Table `" & strTableName & "` Modify TransfereePAN nvarchar(200) NULL"
                Call RunSql(strSQL)
                strSQL = "Alter Table `" & strTableName & "` Add COLUMN TransferorResident nvarchar(200) NULL"
                Call RunSql(strSQL)
                strSQL = "Alter Table `" & strTableName & "` Add COLUMN Lumpsum nvarchar(200) NULL"
                Call RunSql(strSQL)
                strSQL = "Alter Table `" & strTableName & "` Add COLUMN Installment nvarchar(200) NULL"
                Call RunSql(strSQL)
            Else
                ' The MySQL layout stores the money columns as numeric(18,0), which keeps no
                ' decimal places, while the SQL Server layout uses float. Backticks quote the
                ' spaced table name.
                strSQL = "CREATE TABLE  IF NOT EXISTS `" & strTableName & "`" & _
                "(AssesseeNo bigint NULL," & _
                "FY nvarchar(10) NULL," & _
                "ForMonth nvarchar(10) NULL," & _
                "TaxApplicableCode bit NULL," & _
                "TransfereePAN nvarchar(100) NULL," & _
                "TransfereePANCatagory nvarchar(200) NULL," & _
                "TransfereeName nvarchar(200) NULL," & _
                "MoreThanOneTransferee nvarchar(200) NULL," & _
                "TransfereePremises nvarchar(200) NULL," & _
                "TransfereeFlat nvarchar(100) NULL," & _
                "TransfereeRoad nvarchar(200) NULL," & _
                "TransfereeCity nvarchar(200) NULL," & _
                "TransfereeState nvarchar(100) NULL," & _
                "TransfereePIN nvarchar(100) NULL," & _
                "TransfereeMobileNo nvarchar(50) NULL," & _
                "TransfereeEmailID nvarchar(30) NULL," & _
                "TransferorResident nvarchar(200) NULL," & _
                "TransferorPAN nvarchar(30) NULL," & _
                "TransferorPANCatagory nvarchar(200) NULL," & _
                "MoreThanOneTransferor nvarchar(200) NULL," & _
                "TransferorName nvarchar(200) NULL," & _
                "TransferorPremises nvarchar(200) NULL," & _
                "TransferorFlat nvarchar(200) NULL," & _
                "TransferorRoad nvarchar(200) NULL," & _
                "TransferorCity nvarchar(200) NULL," & _
                 "TransferorState nvarchar(100) NULL," & _
                 "TransferorPIN nvarchar(100) NULL," & _
                "TransferorEmailID nvarchar(100) NULL," & _
                 "TransferorMobileNo nvarchar(50) NULL," & _
                 "propertyType nvarchar(200) NULL," & _
                "PropertyPremises nvarchar(200) NULL," & _
                "PropertyFlat nvarchar(100) NULL," & _
                "PropertyRoad nvarchar(100) NULL," & _
                "PropertyCity nvarchar(100) NULL," & _
                "PropertyState nvarchar(100) NULL," & _
                "PropertyPIN nvarchar(75) NULL," & _
                "AgreementDate nvarchar(50) NULL," & _
                "TotalConsideration numeric(18,0)NULL," & _
                "PaymentType nvarchar(200) NULL," & _
                "Lumpsum nvarchar(100) NULL," & _
                "Installment nvarchar(100) NULL," & _
                "DepositDate nvarchar(50) NULL," & _
                "PaymentMode nvarchar(75) NULL," & _
                "TotalAmtPaid numeric(18,0) NULL," & _
                "TDS numeric(18,0) NULL," & _
                "TDSRate numeric(18,0) NULL," & _
                "Interest numeric(18,0) NULL," & _
                "Fee numeric(18,0) NULL," & _
                "TotalPayement numeric(18,0) NULL," & _
                "AckNo nvarchar(200) NULL);"

                Call RunSql(strSQL)
            End If
        End If
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Resume Exit_Err_Handler clears the error state and leaves the method quietly after the
        ' message, so the caller carries on as if the check had finished.
        MsgBox("Error at frmForm141 : checkForm26QBTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub


    ''' <summary>
    ''' Same check-or-create pattern for "Form 26QB Details", which has one row per payment line:
    ''' amount, payment date, rate, tax deducted and deduction date. Rows are tied to the parent
    ''' table's row by assessee, FY, month and the two PANs.
    ''' </summary>
    Private Sub checkForm26QBDetailsTable()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim strTableName As String = "Form 26QB Details"
        If Not blnIsMySql Then
            ' The shared connection cnTPTDS is opened here, before the reader is requested, if it
            ' is not already open.
            If cnTPTDS.State <> ConnectionState.Open Then cnTPTDS.Open()
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As System.Data.SqlClient.SqlDataReader = GetReader(strSQL)
            If dr.HasRows Then
                dr.Close()
                ' Adds the two PAN columns to a details table that already exists. As in the main
                ' table check, this runs on every call and goes through RunSqlResumeNext.
                strSQL = "Alter Table [" & strTableName & "] add TransfereePAN  [nvarchar](50) NULL"
                Call RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTableName & "] add TransferorPAN  [nvarchar](50) NULL"
                Call RunSqlResumeNext(strSQL)

            Else
                dr.Close()
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                              "[AssesseeNo] [bigint] NOT NULL," & _
                              "[FY] [nvarchar](10) NULL," & _
                              "[ForMonth] [nvarchar](max) NULL," & _
                              "[AmtPaid] [float] NULL," & _
                              "[DateOfPayment] [text] NULL," & _
                              "[Rate] [float] NULL," & _
                              "[AmountOfTaxDeducted] [float] NULL," & _
                              "[DateOfDeduction] [text] NULL," & _
                              "[TransfereePAN] [nvarchar](10) NULL," & _
                              "[TransferorPAN] [nvarchar](10) NULL," & _
                              ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
                Call RunSql(strSQL)
            End If
        Else
            strSQL = "SELECT Table_name from information_schema.tables " & _
                              " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "

            ' On MySQL, adding PAN columns that already exist raises an error, which goes to
            ' Err_Handler. The second ALTER is then skipped.
            If Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                strSQL = "Alter Table `" & strTableName & "` Add COLUMN TransfereePAN nvarchar(50) NULL"
                Call RunSql(strSQL)
                strSQL = "Alter Table `" & strTableName & "` Add COLUMN TransferorPAN nvarchar(50) NULL"
                Call RunSql(strSQL)

            Else
                strSQL = "CREATE TABLE IF NOT EXISTS `" & strTableName & "`" & _
                          "(AssesseeNo bigint NOT NULL," & _
                          "FY nvarchar(10) NULL," & _
                          "ForMonth nvarchar(200) NULL," & _
                          "AmtPaid numeric(18,0) NULL," & _
                          "DateOfPayment nvarchar(200) NULL," & _
                          "Rate numeric(18,0) NULL," & _
                        "AmountOfTaxDeducted numeric(18,0) NULL," & _
                          "TransfereePAN nvarchar (10) NULL," & _
                          "TransferorPAN nvarchar (10) NULL," & _
                          "DateOfDeduction nvarchar(50) NULL);"

                Call RunSql(strSQL)
            End If
        End If
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm141: checkForm26QBDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub
    ''' <summary>
    ''' Saves the form as a single row by first deleting any row with the same assessee, FY, month,
    ''' transferee PAN and transferor PAN, then inserting a fresh one. Saving twice therefore
    ''' replaces the row instead of duplicating it. Single quotes in the text values are doubled so
    ''' they stay inside the SQL string literals.
    ''' </summary>
    Private Sub SaveForm26QB()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim dsYearlyDetails As New DataSet
        Dim drYear As DataRow
        Dim blnIsUpdating As Boolean = False
        Dim dtYear As New DataTable

        If Not blnIsMySql Then
            strSQL = "delete From [Form 26QB] Where AssesseeNo = " & lnAssesseeNo.ToString & _
                " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' And TransfereePAN='" & Replace(txtTransfereePAN.Text, "'", "''") & "' And TransferorPAN='" & Replace(txtTransferorPAN.Text, "'", "''") & "'"
            Call RunSql(strSQL)
            ' Rerunning the same filter right after the delete returns no rows. It serves to give
            ' dtYear the table's column layout and to supply the command UpdateDataSet later uses
            ' to write the new row back.
            strSQL = "Select * From [Form 26QB]  Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & _
                   Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' And TransfereePAN='" & Replace(txtTransfereePAN.Text, "'", "''") & "' And TransferorPAN='" & Replace(txtTransferorPAN.Text, "'", "''") & "'"
            dtYear = GetTable(strSQL)
        Else
            strSQL = "delete From `Form 26QB` Where AssesseeNo = " & lnAssesseeNo.ToString & _
                   " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' And TransfereePAN='" & Replace(txtTransfereePAN.Text, "'", "''") & "' And TransferorPAN='" & Replace(txtTransferorPAN.Text, "'", "''") & "'"
            Call RunSql(strSQL)
            strSQL = "Select * From `Form 26QB`  Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & _
                  Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' And TransfereePAN='" & Replace(txtTransfereePAN.Text, "'", "''") & "' And TransferorPAN='" & Replace(txtTransferorPAN.Text, "'", "''") & "'"
            dtYear = GetTable(strSQL)
        End If
        ' Columns not assigned below stay DBNull in the new row and are stored as NULL.
        drYear = dtYear.NewRow
        drYear("AssesseeNo") = lnAssesseeNo
        drYear("FY") = lblFY.Text
        drYear("ForMonth") = cboMonth.Text
        ' TaxApplicableCode is True for the first major head option (code 0020 on the report) and
        ' False for the second. If neither is checked it stays null.
        If optMajor1.Checked = True Then
            drYear("TaxApplicableCode") = True
        ElseIf optMajor2.Checked = True Then
            drYear("TaxApplicableCode") = False
        End If
        drYear("TransfereePAN") = txtTransfereePAN.Text
        drYear("TransfereePANCatagory") = cboTransfereePANCategory.Text
        drYear("TransfereeName") = txtTransfereeFullName.Text
        drYear("MoreThanOneTransferee") = cboTransferee.Text
        drYear("TransfereePremises") = txtTransfereePremises.Text
        drYear("TransfereeFlat") = txtTransfereeFlat.Text
        drYear("TransfereeRoad") = txtTransfereeRoad.Text
        drYear("TransfereeCity") = txtTransfereeCity.Text
        drYear("TransfereeState") = cboTransfereeState.Text
        drYear("TransfereePIN") = txtTransfereePIN.Text
        drYear("TransfereeMobileNo") = txtTransfereeMobileNo.Text
        drYear("TransfereeEmailID") = txtTransfereeEmail.Text
        drYear("TransferorResident") = cboTransferorResident.Text
        drYear("TransferorPAN") = txtTransferorPAN.Text
        drYear("TransferorPANCatagory") = cboTransferorPANCategory.Text
        drYear("MoreThanOneTransferor") = cboTransferor.Text
        drYear("TransferorName") = txtTransferorFullName.Text
        drYear("TransferorPremises") = txtTransferorPremises.Text
        drYear("TransferorFlat") = txtTransferorFlat.Text
        drYear("TransferorRoad") = txtTransferorRoad.Text
        drYear("TransferorCity") = txtTransferorCity.Text
        drYear("TransferorState") = cboTransferorState.Text
        drYear("TransferorPIN") = txtTransferorPIN.Text
        drYear("TransferorEmailID") = txtTransferorEmail.Text
        drYear("TransferorMobileNo") = txtTransferorMobileNo.Text
        drYear("propertyType") = cboPropertype.Text
        drYear("PropertyPremises") = txtPropertyPremises.Text
        drYear("PropertyFlat") = txtPropertyFlat.Text
        drYear("PropertyRoad") = txtPropertyRoad.Text
        drYear("PropertyCity") = txtPropertyCity.Text
        drYear("PropertyState") = cboPropertyState.Text
        drYear("PropertyPIN") = txtPropertyPIN.Text
        drYear("AgreementDate") = txtAgreementDate.Text
        ' Numeric columns go through Val, so blank or non-numeric text is saved as 0 rather than
        ' NULL.
        drYear("TotalConsideration") = Val(txtTotalConsideration.Text)
        drYear("PaymentType") = cboPayementType.Text
        drYear("DepositDate") = txtDepositDate.Text
        drYear("Lumpsum") = cboLumpsum.Text
        drYear("Installment") = cboInstallment.Text
        ' PaymentMode stores True for simultaneous e-tax and False for e-tax payment, matching
        ' which box the report marks. It stays null when neither is checked.
        If chkSimultaneousetax.Checked Then
            drYear("PaymentMode") = True
        ElseIf chketaxPayment.Checked Then
            drYear("PaymentMode") = False
        End If

        drYear("TotalAmtPaid") = Val(txtTotalAmtPaid.Text)
        drYear("TDS") = Val(txtTDS.Text)
        drYear("TDSRate") = Val(txtTDSPer.Text)
        drYear("Interest") = Val(txtInterest.Text)
        drYear("Fee") = Val(txtFee.Text)
        drYear("TotalPayement") = Val(txtTotalPayment.Text)
        drYear("AckNo") = txtAckNo.Text
        ' The row must be added to dtYear before UpdateDataSet runs, or there would be nothing new
        ' to write.
        dtYear.Rows.Add(drYear)
        ' strSQL still holds the SELECT built for the chosen database, and UpdateDataSet receives
        ' it together with the table holding the one new row.
        Call UpdateDataSet(strSQL, dtYear)
Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Any failure along the way, including in the delete, shows the method name and error text
        ' and then exits. If the delete has already run, the old row is gone and the new one may
        ' not have been written.
        MsgBox("Error at frmForm141 : SaveForm26QB " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

End Class
