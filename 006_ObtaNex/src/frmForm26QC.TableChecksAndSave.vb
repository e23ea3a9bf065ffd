' Creates or extends the two tables that hold tenant, landlord, property and rent payment data,
' and saves this form's contents into them on SQL Server or MySQL, chosen by blnIsMySql. Each save
' routine first calls its table check. It then reads the rows stored for the assessee, the FY
' label and the month, deletes them, and writes new rows built from the controls. If that write
' fails, the rows read before the delete are passed to Connect.RestoreRows. SqlText escapes the
' text used in those key filters, and ClearForm puts the entry controls back to blanks or
' placeholders.
Imports System.Data.SqlClient

Partial Public Class frmForm26QC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure TDS_Form26QC exists with its four rent columns. If the table is missing, it is
    ''' created whole. If it exists, each column is added by its own ALTER statement. Any new column
    ''' has to go into both CREATE lists and both ALTER lists, or one database type falls behind the
    ''' other.
    ''' </summary>
    Private Sub checkForm26QCTable()
        On Error GoTo L1
        Dim strSQL As String
        Dim sTable As String = "TDS_Form26QC"

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & sTable & "'"
            Dim cmd As SqlCommand = New SqlCommand(strSQL, cnTPTDS)
            Dim dr As SqlDataReader
            ' The reader is closed in both branches before any other command runs on cnTPTDS,
            ' because a connection allows only one open reader unless multiple active result sets
            ' are enabled.
            dr = cmd.ExecuteReader
            If dr.HasRows = True Then
                dr.Close()
                cmd = Nothing
                ' From here to the end of the procedure, errors no longer jump to L1. An ALTER
                ' that fails because the column already exists is skipped silently, and the next
                ' ALTER still runs.
                On Error Resume Next
                strSQL = "Alter Table [" & sTable & "] Add [RentCategory] [nvarchar](50) NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                cmd = Nothing
                strSQL = "Alter Table [" & sTable & "] Add [PeriodofTenancy] [float] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                cmd = Nothing
                strSQL = "Alter Table [" & sTable & "] Add [RentPayable] [float] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                cmd = Nothing
                strSQL = "Alter Table [" & sTable & "] Add [RentPaidLastMonth] [float] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                cmd = Nothing
            Else
                dr.Close()
                cmd = Nothing

                ' The new table already contains the four rent columns, so it never needs the
                ' ALTERs above. Its nvarchar(max) and text columns are placed on the PRIMARY
                ' filegroup through TEXTIMAGE_ON.
                strSQL = "CREATE TABLE [dbo].[" & sTable & "]( " & _
                "[AssesseeNo] [bigint] NOT NULL, " & _
                "[FY] [nvarchar](10) NULL," & _
                "[ForMonth] [nvarchar](max) NULL," & _
                "[TaxApplicableCode] [bit] NULL," & _
                "[TenantPAN] [nvarchar](50) NULL," & _
                "[TenantPANCatagory] [nvarchar](max) NULL," & _
                "[TenantName] [nvarchar](max) NULL," & _
                "[MoreThanOneTenant] [nvarchar](max) NULL," & _
                "[TenantPremises] [nvarchar](max) NULL," & _
                "[TenantFlat] [nvarchar](100) NULL," & _
                "[TenantRoad] [nvarchar](max) NULL," & _
                "[TenantCity] [nvarchar](max) NULL," & _
                "[TenantState] [nvarchar](max) NULL, " & _
                "[TenantPIN] [nvarchar](6) NULL," & _
                "[TenantMobileNo] [nvarchar](20) NULL," & _
                "[TenantEmailID] [nvarchar](max) NULL, " & _
                "[LandlordPAN] [nvarchar](10) NULL," & _
                "[LandlordPANCatagory] [nvarchar](max) NULL," & _
                "[MoreThanOneLandlord] [nvarchar](max) NULL," & _
                "[LandlordName] [nvarchar](max) NULL," & _
                "[LandlordPremises] [nvarchar](max) NULL," & _
                "[LandlordFlat] [nvarchar](100) NULL," & _
                "[LandlordRoad] [nvarchar](max) NULL," & _
                "[LandlordCity] [nvarchar](max) NULL," & _
                "[LandlordState] [nvarchar](max) NULL," & _
                "[LandlordPIN] [nvarchar](6) NULL," & _
                "[LandlordEmailID] [nvarchar](max) NULL," & _
                "[LandlordMobileNo] [nvarchar](20) NULL," & _
                "[PropertyPremises] [nvarchar](max) NULL," & _
                "[PropertyFlat] [nvarchar](100) NULL," & _
                "[PropertyRoad] [nvarchar](max) NULL," & _
                "[PropertyCity] [nvarchar](max) NULL," & _
                "[PropertyState] [nvarchar](max) NULL," & _
                "[PropertyPIN] [nvarchar](6) NULL," & _
                "[RentCategory] [nvarchar](50) NULL," & _
                "[PeriodofTenancy] [float] NULL," & _
                "[RentPayable] [float] NULL," & _
                "[RentPaidLastMonth] [float] NULL," & _
                "[AgreementDate] [text] NULL," & _
                "[TotalConsideration] [float] NULL," & _
                "[PaymentType] [nvarchar](max) NULL," & _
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

                Connect.RunSql(strSQL)

            End If

        Else
            strSQL = "SELECT Table_name from information_schema.tables " & _
                        " Where table_schema = '" & strMySQLDBname & "'" & _
                        " AND  TABLE_NAME ='" & sTable & "' "
            ' A non-empty table name returned by this lookup means the table already exists in the
            ' database named by strMySQLDBname.
            If Connect.Getsqlvalue(strSQL, Nothing).ToString <> "" Then

                On Error Resume Next
                strSQL = "Alter Table " & sTable & " Add COLUMN RentCategory nvarchar(50) NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table " & sTable & " Add COLUMN PeriodofTenancy Double NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table " & sTable & " Add COLUMN RentPayable Double NULL"
                Connect.RunSql(strSQL)
                strSQL = "Alter Table " & sTable & " Add COLUMN RentPaidLastMonth Double NULL"
                Connect.RunSql(strSQL)
            Else

                ' This list mirrors the SQL Server one with MySQL types: nvarchar(max) becomes
                ' nvarchar(500) and float becomes Double. IF NOT EXISTS keeps the statement
                ' harmless if the lookup above missed an existing table.
                strSQL = "CREATE TABLE  IF NOT EXISTS " & sTable & "( " & _
                "AssesseeNo bigint NOT NULL, " & _
                "FY nvarchar(10) NULL," & _
                "ForMonth nvarchar(500) NULL," & _
                "TaxApplicableCode bit NULL," & _
                "TenantPAN nvarchar(50) NULL," & _
                "TenantPANCatagory nvarchar(500) NULL," & _
                "TenantName nvarchar(500) NULL," & _
                "MoreThanOneTenant nvarchar(500) NULL," & _
                "TenantPremises nvarchar(500) NULL," & _
                "TenantFlat nvarchar(100) NULL," & _
                "TenantRoad nvarchar(500) NULL," & _
                "TenantCity nvarchar(500) NULL," & _
                "TenantState nvarchar(500) NULL, " & _
                "TenantPIN nvarchar(6) NULL," & _
                "TenantMobileNo nvarchar(20) NULL," & _
                "TenantEmailID nvarchar(500) NULL, " & _
                "LandlordPAN nvarchar(10) NULL," & _
                "LandlordPANCatagory nvarchar(500) NULL," & _
                "MoreThanOneLandlord nvarchar(500) NULL," & _
                "LandlordName nvarchar(500) NULL," & _
                "LandlordPremises nvarchar(500) NULL," & _
                "LandlordFlat nvarchar(100) NULL," & _
                "LandlordRoad nvarchar(500) NULL," & _
                "LandlordCity nvarchar(500) NULL," & _
                "LandlordState nvarchar(500) NULL," & _
                "LandlordPIN nvarchar(6) NULL," & _
                "LandlordEmailID nvarchar(500) NULL," & _
                "LandlordMobileNo nvarchar(20) NULL," & _
                "PropertyPremises nvarchar(500) NULL," & _
                "PropertyFlat nvarchar(100) NULL," & _
                "PropertyRoad nvarchar(500) NULL," & _
                "PropertyCity nvarchar(500) NULL," & _
                "PropertyState nvarchar(500) NULL," & _
                "PropertyPIN nvarchar(6) NULL," & _
                "RentCategory nvarchar(50) NULL," & _
                "PeriodofTenancy Double NULL," & _
                "RentPayable Double NULL," & _
                "RentPaidLastMonth Double NULL," & _
                "AgreementDate text NULL," & _
                "TotalConsideration Double NULL," & _
                "PaymentType nvarchar(500) NULL," & _
                "DepositDate text NULL," & _
                "PaymentMode nvarchar(500) NULL," & _
                "TotalAmtPaid Double NULL," & _
                "TDS Double NULL," & _
                "TDSRate Double NULL," & _
                "Interest Double NULL," & _
                "Fee Double NULL," & _
                "TotalPayement Double NULL," & _
                "AckNo nvarchar(500) NULL)"

                Connect.RunSql(strSQL)


            End If
        End If
L0:     Exit Sub
' Resume L0 clears the error and leaves through Exit Sub, so the caller carries on even when the
' table check or create failed.
L1:     MsgBox("Error at frmForm26QC : checkForm26QCTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Follows the same pattern for the per-payment table, but has no ALTER steps: an existing
    ''' table is left unchanged. On MySQL no lookup is done, and CREATE TABLE IF NOT EXISTS runs on
    ''' every call.
    ''' </summary>
    Private Sub checkForm26QCDetailsTable()
        On Error GoTo L1
        Dim strSQL As String
        Dim sTable As String = "TDS_Form26QCDetails"
        Dim cmd As SqlCommand
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & sTable & "'"
            cmd = New SqlCommand(strSQL, cnTPTDS)
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows = True Then
                dr.Close()
                cmd = Nothing
            Else
                dr.Close()
                cmd = Nothing

                strSQL = "CREATE TABLE [dbo].[" & sTable & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[FY] [nvarchar](10) NULL," & _
                "[ForMonth] [nvarchar](max) NULL," & _
                "[AmtPaid] [float] NULL," & _
                "[DateOfPayment] [text] NULL," & _
                "[Rate] [float] NULL," & _
                "[AmountOfTaxDeducted] [float] NULL," & _
                "[DateOfDeduction] [text] NULL" & _
                ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"

                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()

            End If

        Else
            strSQL = "CREATE TABLE IF NOT EXISTS " & sTable & "(" & _
                "AssesseeNo bigint NOT NULL," & _
                "FY nvarchar(10) NULL," & _
                "ForMonth nvarchar(500) NULL," & _
                "AmtPaid Double NULL," & _
                "DateOfPayment text NULL," & _
                "Rate Double NULL," & _
                "AmountOfTaxDeducted Double NULL," & _
                "DateOfDeduction text NULL" & _
                ")"
            Connect.RunSql(strSQL)
        End If
L0:     Exit Sub
L1:     MsgBox("Error at frmForm26QC: checkForm26QCDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes a single TDS_Form26QC row for lnAssesseeNo, the FY label and the month shown in
    ''' cboMonth. The table check runs first so the rent columns exist before the row is filled.
    ''' This routine only ever sets blnSaveFailed to True, so the caller has to clear it before
    ''' saving.
    ''' </summary>
    Private Sub SaveForm26QC()
        On Error GoTo L1
        Dim strSQL As String
        Dim objds As New DataSet
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim blnFoundit As Boolean = False

        checkForm26QCTable()

        ' The backup query is made from this delete text by Replace, which is case-sensitive by
        ' default. The words "delete From" must therefore match exactly in both places, or the
        ' backup read would run the delete itself.
        strSQL = "delete From TDS_Form26QC Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & SqlText(lblFY.Text) & "' And ForMonth='" & SqlText(cboMonth.Text) & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        ' blnDeleted records whether the delete reported success. If an error happens before this
        ' line, it is still False and the handler restores nothing.
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form26QC Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY = '" & SqlText(lblFY.Text) & "' And ForMonth='" & SqlText(cboMonth.Text) & "'"
        ' After the delete, this select normally returns no rows. It is read to get a table with
        ' the right columns for NewRow, and the same select text is then passed to UpdateDataSet
        ' and RestoreRows.
        DT = Connect.GetTable(strSQL)

        DR = DT.NewRow

        DR("AssesseeNo") = lnAssesseeNo
        DR("FY") = lblFY.Text
        DR("ForMonth") = cboMonth.Text
        ' If neither option is checked, TaxApplicableCode stays DBNull in the new row.
        If optMajor1.Checked = True Then
            DR("TaxApplicableCode") = True
        ElseIf optMajor2.Checked = True Then
            DR("TaxApplicableCode") = False
        End If
        DR("TenantPAN") = txtTenantPAN.Text
        DR("TenantPANCatagory") = cboTenantPANCategory.Text
        DR("TenantName") = txtTenantFullName.Text
        DR("MoreThanOneTenant") = cboTenant.Text
        DR("TenantPremises") = txtTenantPremises.Text
        DR("TenantFlat") = txtTenantFlat.Text
        DR("TenantRoad") = txtTenantRoad.Text
        DR("TenantCity") = txtTenantCity.Text
        DR("TenantState") = cboTenantState.Text
        DR("TenantPIN") = txtTenantPIN.Text
        DR("TenantMobileNo") = txtTenantMobileNo.Text
        DR("TenantEmailID") = txtTenantEmail.Text
        DR("LandlordPAN") = txtLandlordPAN.Text
        DR("LandlordPANCatagory") = cboLandlordPANCategory.Text
        DR("MoreThanOneLandlord") = cboLandlord.Text
        DR("LandlordName") = txtLandlordFullName.Text
        DR("LandlordPremises") = txtLandlordPremises.Text
        DR("LandlordFlat") = txtLandlordFlat.Text
        DR("LandlordRoad") = txtLandlordRoad.Text
        DR("LandlordCity") = txtLandlordCity.Text
        DR("LandlordState") = cboLandlordState.Text
        DR("LandlordPIN") = txtLandlordPIN.Text
        DR("LandlordEmailID") = txtLandlordEmail.Text
        DR("LandlordMobileNo") = txtLandlordMobileNo.Text
        DR("PropertyPremises") = txtPropertyPremises.Text
        DR("PropertyFlat") = txtPropertyFlat.Text
        DR("PropertyRoad") = txtPropertyRoad.Text
        DR("PropertyCity") = txtPropertyCity.Text
        DR("PropertyState") = cboPropertyState.Text
        DR("PropertyPIN") = txtPropertyPIN.Text
        DR("AgreementDate") = txtAgreementDate.Text
        ' Val reads only the leading number, so "1500.50" gives 1500.5, "12%" gives 12, and an
        ' empty box gives 0.
        DR("TotalConsideration") = Val(txtTotalConsideration.Text)
        DR("PaymentType") = cboPayementType.Text
        DR("DepositDate") = txtDepositDate.Text
        DR("RentCategory") = cboTypeofRentedCategory.Text
        DR("PeriodofTenancy") = Val(txtPeriodofTenancy.Text)
        DR("RentPayable") = Val(txtRentPayable.Text)
        DR("RentPaidLastMonth") = Val(txtRentPaidinLastMonth.Text)
        ' The two check boxes are tested in this order. If both are checked, PaymentMode gets
        ' True; if neither is checked, it stays DBNull.
        If chkSimultaneousetax.Checked = True Then
            DR("PaymentMode") = True
        ElseIf chketaxPayment.Checked = True Then
            DR("PaymentMode") = False
        End If
        DR("TotalAmtPaid") = Val(txtTotalAmtPaid.Text)
        DR("TDS") = Val(txtTDS.Text)
        DR("TDSRate") = Val(txtTDSPer.Text)
        DR("Interest") = Val(txtInterest.Text)
        DR("Fee") = Val(txtFee.Text)
        DR("TotalPayement") = Val(txtTotalPayment.Text)
        DR("AckNo") = txtAckNo.Text

        DT.Rows.Add(DR)
        ' Both statements after Then belong to the single-line If, so the rows are restored only
        ' when UpdateDataSet returns False.
        If Connect.UpdateDataSet(strSQL, DT) = False Then blnSaveFailed = True : Connect.RestoreRows(strSQL, dtOld)
L0:     Exit Sub
' The error is shown but not raised again; blnSaveFailed tells the caller that the save failed. If
' the insert fails here, the rows read before the delete above are written back.
L1:     MsgBox("Error at frmForm26QC : SaveForm26QC " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        blnSaveFailed = True
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume L0
    End Sub


    ''' <summary>
    ''' Replaces the month's rows in TDS_Form26QCDetails with one row for each filled row of the
    ''' payment grid. It uses the same read, delete, rebuild and restore sequence as SaveForm26QC.
    ''' </summary>
    Private Sub SaveForm26QCDetails()
        On Error GoTo L1
        Dim strSQL As String
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim blnFoundit As Boolean = False

        checkForm26QCDetailsTable()
        strSQL = "Delete From TDS_Form26QCDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & SqlText(lblFY.Text) & "' And ForMonth='" & SqlText(cboMonth.Text) & "' "
        ' The same case-sensitive Replace applies here, but against "Delete From" with a capital
        ' D. Both strings have to stay identical.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)
        strSQL = "Select * From TDS_Form26QCDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & SqlText(lblFY.Text) & "' And ForMonth='" & SqlText(cboMonth.Text) & "' "
        DT = Connect.GetTable(strSQL)
        ' If the grid has no filled rows the loop does not run, so after the delete the month has
        ' no detail rows at all.
        For i As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
            DR = DT.NewRow
            DR("AssesseeNo") = lnAssesseeNo.ToString
            DR("FY") = lblFY.Text
            DR("ForMonth") = cboMonth.Text
            ' Grid columns map as follows: 0 is the amount paid, 1 the payment date, 2 the rate, 3
            ' the tax deducted and 4 the deduction date. Amounts go through Val, so blank cells
            ' become 0. Dates are stored as the cell text, exactly as displayed.
            DR("AmtPaid") = Val(sprPaymentDetails_Sheet1.Cells(i, 0).Value)
            DR("DateOfPayment") = sprPaymentDetails_Sheet1.Cells(i, 1).Text
            DR("Rate") = Val(sprPaymentDetails_Sheet1.Cells(i, 2).Value)
            DR("AmountOfTaxDeducted") = Val(sprPaymentDetails_Sheet1.Cells(i, 3).Value)
            DR("DateOfDeduction") = sprPaymentDetails_Sheet1.Cells(i, 4).Text
            DT.Rows.Add(DR)
        Next
        If Connect.UpdateDataSet(strSQL, DT) = False Then blnSaveFailed = True : Connect.RestoreRows(strSQL, dtOld)
L0:     Exit Sub
' As in SaveForm26QC, the error is only shown, and the month's rows read before the delete are
' written back.
L1:     MsgBox("Error at frmForm26QC : SaveForm26QCDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        blnSaveFailed = True
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume L0
    End Sub

    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal by doubling each quote, so O'Neil becomes
    ''' O''Neil. On MySQL, backslashes are doubled first because MySQL treats a backslash as an
    ''' escape. Doing this step first leaves the added quotes untouched, so a\b' becomes a\\b''.
    ''' Nothing returns an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        If blnIsMySql Then value = value.Replace("\", "\\")
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Resets the entry controls. The PAN boxes get ten underscores, matching the nvarchar(10)
    ''' LandlordPAN column, and the agreement date gets a day/month/year underscore pattern. Combo
    ''' boxes lose their selection through index -1. The deposit date is set to today with two-digit
    ''' day and month and a four-digit year. The tax option buttons, payment check boxes, rate box
    ''' and payment grid are not changed here.
    ''' </summary>
    Private Sub ClearForm()
        txtTenantPAN.Text = "__________"
        txtLandlordPAN.Text = "__________"
        cboTenantPANCategory.SelectedIndex = -1
        cboLandlordPANCategory.SelectedIndex = -1
        txtTenantFullName.Text = ""
        txtLandlordFullName.Text = ""
        txtTenantPremises.Text = ""
        txtLandlordPremises.Text = ""
        txtTenantFlat.Text = ""
        txtLandlordFlat.Text = ""
        txtTenantRoad.Text = ""
        txtLandlordRoad.Text = ""
        txtTenantCity.Text = ""
        txtLandlordCity.Text = ""
        cboTenantState.SelectedIndex = -1
        cboLandlordState.SelectedIndex = -1
        txtTenantPIN.Text = ""
        txtLandlordPIN.Text = ""
        txtTenantEmail.Text = ""
        txtLandlordEmail.Text = ""
        txtTenantMobileNo.Text = ""
        txtLandlordMobileNo.Text = ""
        cboTenant.SelectedIndex = -1
        cboLandlord.SelectedIndex = -1
        txtPropertyPremises.Text = ""
        txtPropertyFlat.Text = ""
        txtPropertyRoad.Text = ""
        txtPropertyCity.Text = ""
        cboPropertyState.SelectedIndex = -1
        txtPropertyPIN.Text = ""

        txtAgreementDate.Text = "__/__/____"
        txtTotalConsideration.Text = ""
        cboPayementType.SelectedIndex = -1
        txtDepositDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
        txtTotalAmtPaid.Text = ""
        txtTDS.Text = ""
        txtInterest.Text = ""
        txtFee.Text = ""
        txtTotalPayment.Text = ""
        txtAmtInWords.Text = ""
        txtAckNo.Text = ""
        txtRentPaidinLastMonth.Text = ""
        txtRentPayable.Text = ""
        txtPeriodofTenancy.Text = ""
        cboTypeofRentedCategory.SelectedIndex = -1

    End Sub
End Class
