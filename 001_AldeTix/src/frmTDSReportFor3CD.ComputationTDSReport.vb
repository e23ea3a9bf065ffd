' Rebuilds and shows the tax-deduction summary for one assessee and financial year, both read from
' lblAssesseeNo and lblFY. GenerateTDSReportFromComputation first calls
' InsertDistinctSectionComputation, which empties [TDS_TDSTCSSummary_3CD] for that pair and
' refills it with one row per distinct section and nature of payment found in the salary,
' non-salary, non-resident and collection computation tables. The generator then walks those rows,
' zeroes the shared dbl totals, lets four Get...Detail calls fill them, remaps the section code
' and writes the rounded totals back. It can add a property-sale row from [Form 26QB], saves
' through a command builder and binds a fresh read to the sprTDSReport grid. Both methods show any
' error in a message box and stop there, keeping the database changes made before it.
Imports System.Data.SqlClient
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query is filtered by the label values, so the labels must hold the assessee number and
    ''' year before this runs.
    ''' </summary>
    Private Sub GenerateTDSReportFromComputation()
        On Error GoTo Err_Handler
        Dim cmdData As New SqlCommand
        Dim adpData As New SqlDataAdapter
        Dim dtblData As New DataTable
        Dim strSql As String
        Dim dRow As DataRow
        Dim rowIndex As Integer
        Dim cbCommandBuilder As SqlCommandBuilder
        Dim drRead As SqlDataReader
        Dim strSectionCode As String
        Dim strNatureOfPayment As String

        ' Errors in here are handled inside that method, so this method goes on and reads whatever
        ' rows were left in the summary table.
        InsertDistinctSectionComputation()

        Call DataGateway.CheckDatabaseConnection()

        strSql = "Select * From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        adpData = New SqlDataAdapter(strSql, cnTPTDS)
        adpData.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adpData.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        ' Select * is kept so the command builder below can derive its insert and update commands
        ' from this adapter.
        adpData.Fill(dtblData)

        For rowIndex = 0 To dtblData.Rows.Count - 1
            ' These shared totals are zeroed per row so amounts from the previous section cannot
            ' leak into this one. The four calls below run between this reset and the writes
            ' further down.
            dblTotalAmtPaymentOrReceipt = 0
            dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = 0
            dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = 0
            dblAmtOfTaxDeductedOutOf6 = 0
            dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = 0
            dblAmtOfTaxDeductedOn8 = 0
            dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = 0

            dRow = dtblData.Rows.Item(rowIndex)
            dRow.Item("TAN") = frmAssesseeIndex.txtTAN.Text

            strSectionCode = CStr(dRow.Item("SectionCode"))
            strNatureOfPayment = CStr(dRow.Item("NatureOfPayment"))

            ' The calls get the section code as stored, before the remapping below, so they work
            ' on the raw code such as "92B" rather than "192".
            Call GetSalaryComputationTotalAmtDetail(strSectionCode)
            Call GetNonSalaryComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)
            Call GetNonResidentComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)
            Call GetTCSComputationTotalAmtDetail(strSectionCode, strNatureOfPayment)

            ' Trim is used only for the match; an untrimmed code that matches nothing is written
            ' back unchanged.
            Select Case strSectionCode.Trim
                ' Letter codes and codes starting with "6C" are all reported under 206C, so
                ' several source rows can end up sharing that one section code.
                Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "6CA", "6CB", "6CC",
                        "6CD", "6CE", "6CF", "6CG", "6CH", "6CI", "6CJ", "6CK", "6CL", "6CM", "6CN"
                    dRow.Item("SectionCode") = "206C"
                Case "92A", "92B", "92C"
                    dRow.Item("SectionCode") = "192"
                ' Form 140's return codes ("94C") are listed under their section (194C).
                Case Else
                    ' For example "94C" becomes "194C" only if lst26QSec holds "194C"; if the list
                    ' lacks the prefixed form, the code stays "94C".
                    If lst26QSec.Contains("1" & strSectionCode.Trim) Then dRow.Item("SectionCode") = "1" & strSectionCode.Trim
            End Select
            ' Math.Round with no mode rounds halves to the even whole number, so 2.5 gives 2 and
            ' 3.5 gives 4.
            dRow.Item("TotalAmtPaymentOrReceipt") = Math.Round(dblTotalAmtPaymentOrReceipt)
            dRow.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Math.Round(dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
            dRow.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Math.Round(dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
            dRow.Item("AmtOfTaxDeductedOutOf6") = Math.Round(dblAmtOfTaxDeductedOutOf6)
            dRow.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = Math.Round(dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7)
            dRow.Item("AmtOfTaxDeductedOn8") = Math.Round(dblAmtOfTaxDeductedOn8)
            dRow.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = Math.Round(dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)
        Next

        ' This extra row is built only when the checkbox is ticked; it is appended to the same
        ' table so one Update call inserts it.
        If chkInclude26QB.Checked = True Then
            strSql = "Select Isnull(Sum(TotalAmtPaid),0) as AmtPaymentOrReceipt,IsNull(Sum(TDS),0) as AmtOfTaxDeducted "
            strSql = strSql & "From [Form 26QB] Where AssesseeNo=@AssesseeNo And FY=@FY"
            ' Only entries with a non-empty acknowledgement number count; a null AckNo also fails
            ' this test and is left out.
            strSql = strSql & " And AckNo <> '' "

            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
            drRead = cmdData.ExecuteReader
            If drRead.Read Then
                ' IsNull in the query turns an empty result into 0, so no row is added when
                ' nothing qualifies or the total is zero or negative.
                If Val(drRead.Item("AmtPaymentOrReceipt").ToString) > 0 Then
                    dRow = dtblData.NewRow
                    dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dRow.Item("TAN") = frmAssesseeIndex.txtTAN.Text
                    dRow.Item("FY") = lblFY.Text
                    dRow.Item("SectionCode") = "194IA"
                    dRow.Item("NatureOfPayment") = "TDS on sale of property."
                    dRow.Item("TotalAmtPaymentOrReceipt") = Val(drRead.Item("AmtPaymentOrReceipt").ToString)
                    ' The full amount paid fills columns 4 and 5, while the TDS sum fills column
                    ' 6. Unlike the rows above, these values are not rounded.
                    dRow.Item("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Val(drRead.Item("AmtPaymentOrReceipt").ToString)
                    dRow.Item("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Val(drRead.Item("AmtPaymentOrReceipt").ToString)
                    dRow.Item("AmtOfTaxDeductedOutOf6") = Val(drRead.Item("AmtOfTaxDeducted").ToString)
                    dRow.Item("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = 0
                    dRow.Item("AmtOfTaxDeductedOn8") = 0
                    dRow.Item("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = 0
                    dtblData.Rows.Add(dRow)
                End If
            End If

            ' The reader is closed before Update, because an open reader on cnTPTDS blocks other
            ' commands on that connection unless multiple active result sets are enabled.
            drRead.Close()
            cmdData = Nothing
        End If

        cbCommandBuilder = New SqlCommandBuilder(adpData)
        ' Modified rows become updates and the added 194IA row becomes an insert.
        Call cbCommandBuilder.DataAdapter.Update(dtblData)

        strSql = "Select TAN,SectionCode,NatureOfPayment,TotalAmtPaymentOrReceipt,TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4,TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5,"
        strSql = strSql & "AmtOfTaxDeductedOutOf6,TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7,AmtOfTaxDeductedOn8,"
        ' ID is listed last on purpose: the grid hides its last column, and NatureOfPayment lands
        ' at index 2 after TAN and SectionCode.
        strSql = strSql & "AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8,ID From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        adpData = New SqlDataAdapter(strSql, cnTPTDS)
        adpData.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adpData.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        dtblData.Clear()
        ' A new table is needed because the old one has the Select * schema, which differs from
        ' the column list of this query.
        dtblData = New DataTable
        adpData.Fill(dtblData)

        ' Setting RowCount to 0 before binding clears rows left from an earlier run.
        sprTDSReport_Sheet1.RowCount = 0
        sprTDSReport_Sheet1.DataSource = dtblData
        sprTDSReport_Sheet1.Columns(sprTDSReport_Sheet1.ColumnCount - 1).Visible = False
        ' Only the nature-of-payment column is sized to its contents; the other columns keep their
        ' widths.
        sprTDSReport_Sheet1.Columns(2).Width = sprTDSReport_Sheet1.Columns(2).GetPreferredWidth

        adpData.Dispose()
        dtblData.Dispose()

Exit_Sub:
        Exit Sub
Err_Handler:
        ' Err.Description comes from whichever step failed; rows already saved are kept.
        MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReportFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Rebuilds the summary rows for the current assessee and year: it clears them, gathers
    ''' sections from each computation table that exists, then removes duplicates and labels the
    ''' salary sections. It must run before the totals are filled, because the generator only
    ''' updates rows this method creates.
    ''' </summary>
    Private Sub InsertDistinctSectionComputation()
        On Error GoTo Err_Handler

        Dim cmdData As New SqlCommand
        Dim adpData As New SqlDataAdapter
        Dim dtblData As New DataTable
        Dim strSql As String
        Dim rowIndex As Integer
        Dim dRow As DataRow
        Dim strSectionCode As String
        Dim strNatureOfPayment As String

        Call DataGateway.CheckDatabaseConnection()
        ' Clearing first means a rerun starts from an empty set rather than stacking on old rows.
        strSql = "Delete From [TDS_TDSTCSSummary_3CD] Where AssesseeNo =@AssesseeNo And FY =@FY"
        Call DataGateway.CheckDatabaseConnection()
        cmdData = New SqlCommand(strSql, cnTPTDS)
        cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
        cmdData.ExecuteNonQuery()
        cmdData = Nothing

        ' A missing computation table is skipped rather than raising an error, so an assessee with
        ' only some kinds of deduction still gets a report.
        If CheckTableExist(strSalaryComputationTable) = True Then
            ' Table names cannot be passed as parameters, so the name is built into the text.
            ' Salary rows get an empty nature, which is replaced later for 92A to 92C. Null
            ' UpdationMode counts as not deleted.
            strSql = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) " _
                    + "Select Distinct AssesseeNo, @FY, " _
                    + "TDSSection,''  " _
                    + "From [" + strSalaryComputationTable + "]" _
                    + " Where AssesseeNo = @AssesseeNo" _
                    + " And ReturnType='Original'" _
                    + " And Isnull(UpdationMode,'') Not IN ('Delete') " _
                    + " Order By TDSSection"

            Call DataGateway.CheckDatabaseConnection()
            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
            cmdData.ExecuteNonQuery()
            cmdData = Nothing
        End If

        If CheckTableExist(strNonSalaryComputationTable) = True Then
            strSql = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) " _
                        + "Select Distinct AssesseeNo, @FY, " _
                        + "TDSSection, NatureOfPayment  " _
                        + "From [" + strNonSalaryComputationTable + "]" _
                        + " Where AssesseeNo = @AssesseeNo" _
                        + " And ReturnType='Original'" _
                        + " And Isnull(UpdationMode,'') Not IN ('Delete') " _
                        + " Order By TDSSection"

            Call DataGateway.CheckDatabaseConnection()
            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
            cmdData.ExecuteNonQuery()
            cmdData = Nothing
        End If

        If CheckTableExist(strNonResidentComputationTable) = True Then
            strSql = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) " _
                        + "Select Distinct AssesseeNo, @FY, " _
                        + "TDSSection,NatureOfPayment  " _
                        + "From [" + strNonResidentComputationTable + "]" _
                        + " Where AssesseeNo = @AssesseeNo" _
                        + " And ReturnType='Original'" _
                        + " And Isnull(UpdationMode,'') Not IN ('Delete') " _
                        + " Order By TDSSection"

            Call DataGateway.CheckDatabaseConnection()
            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
            cmdData.ExecuteNonQuery()
            cmdData = Nothing
        End If

        If CheckTableExist(strTCSComputationTable) = True Then
            strSql = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) " _
                        + "Select Distinct AssesseeNo, @FY, " _
                        + "TDSSection,NatureOfPayment  " _
                        + "From [" + strTCSComputationTable + "]" _
                        + " Where AssesseeNo = @AssesseeNo" _
                        + " And ReturnType='Original'" _
                        + " And Isnull(UpdationMode,'') Not IN ('Delete') " _
                        + " Order By TDSSection"

            Call DataGateway.CheckDatabaseConnection()
            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
            cmdData.ExecuteNonQuery()
            cmdData = Nothing
        End If

        '----- Lavel the nature of payment as per tds section.
        dtblData = New DataTable
        ' The same section and nature can be inserted from more than one source table. Distinct
        ' collapses them, and rows with a null or empty section are dropped. For example two
        ' (194C, Contract) rows become one.
        strSql = "Select Distinct AssesseeNo,FY,SectionCode,NatureOfPayment From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY And IsNull(SectionCode,'') <> ''"
        adpData = New SqlDataAdapter(strSql, cnTPTDS)
        adpData.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adpData.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        adpData.Fill(dtblData)

        ' The raw rows are deleted again so only the distinct set read above is written back.
        strSql = "Delete From [TDS_TDSTCSSummary_3CD] Where AssesseeNo =@AssesseeNo And FY =@FY"
        cmdData = New SqlCommand(strSql, cnTPTDS)
        cmdData.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmdData.Parameters.AddWithValue("@FY", lblFY.Text)
        cmdData.ExecuteNonQuery()
        cmdData = Nothing

        Call DataGateway.CheckDatabaseConnection()

        For rowIndex = 0 To dtblData.Rows.Count - 1
            dRow = dtblData.Rows(rowIndex)
            strSectionCode = CStr(dRow.Item("SectionCode"))
            ' The match is exact, with no trim, so "92B " with a trailing space keeps its stored
            ' nature, which is empty for salary rows.
            Select Case strSectionCode
                Case "92A"
                    strNatureOfPayment = "Payment to Govt. Employees other than Union Govt. Employees."
                Case "92B"
                    strNatureOfPayment = "Payment of Employees other than Govt. Employees."
                Case "92C"
                    strNatureOfPayment = "Payments made to Union Govt. employees."
                Case Else
                    ' Sections other than 92A to 92C keep the nature from their source table; a
                    ' null nature becomes an empty string here.
                    strNatureOfPayment = dRow.Item("NatureOfPayment").ToString
            End Select

            ' Each distinct row is inserted one command at a time. An error midway leaves the
            ' table only partly refilled.
            strSql = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) Values (@AssesseeNo, @FY, @SectionCode, @NatureOfPayment)"
            Call DataGateway.CheckDatabaseConnection()
            cmdData = New SqlCommand(strSql, cnTPTDS)
            cmdData.Parameters.AddWithValue("@AssesseeNo", dRow.Item("AssesseeNo"))
            cmdData.Parameters.AddWithValue("@FY", dRow.Item("FY"))
            cmdData.Parameters.AddWithValue("@SectionCode", strSectionCode)
            cmdData.Parameters.AddWithValue("@NatureOfPayment", strNatureOfPayment)
            cmdData.ExecuteNonQuery()
            cmdData = Nothing
        Next

Exit_Sub:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmTDSReportFor3CD : InsertDistinctSectionComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Sub
    End Sub
End Class
