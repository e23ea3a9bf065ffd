' Rebuilds the TDS/TCS summary rows for the 3CD report for one assessee and financial year, then
' shows them in the spreadsheet grid. Each saved summary row is zeroed in the seven shared fields,
' the four form lookups run, and whatever the fields then hold is rounded into the row. A row for
' acknowledged Form 26QB property sales can be added. The changes are written back in one adapter
' update, and the table is re-read for display. Any error shows a message box and leaves the sub.
Imports System.Data.SqlClient
Partial Public Class frmTDSReportFor3CD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are typed Object, so the arithmetic and Math.Round calls on them use late binding.
    ''' They are shared with the GetForm...TotalAmtDetail methods and hold one summary row's totals
    ''' at a time.
    ''' </summary>
    Dim dblTotalAmtPaymentOrReceipt, dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4, dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5, dblAmtOfTaxDeductedOutOf6, dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7,
        dblAmtOfTaxDeductedOn8, dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 As Object

    Private Sub GenerateTDSReportFromReturnForm()
        '*******************************************************************************************************
        '   ERROR HANDLE
        '*******************************************************************************************************
        On Error GoTo Err_Handler
        ' This runs before the summary select, so any rows it writes to the summary table are
        ' included in dtTable below.
        InsertDistinctSectionFromEachForm()
        '*******************************************************************************************************
        '   DECLARATION OF VARIABLES ( DB, COMMAND, RECORD SET, STRING)
        '*******************************************************************************************************
        Dim cmd As New SqlCommand
        Dim adpt As New SqlClient.SqlDataAdapter
        Dim dtTable As New DataTable
        Dim strSQL, strSQLGetReturnForm As String
        '*******************************************************************************************************
        '   CALLING FORM LEVEL SUB AND OPENING DB
        '*******************************************************************************************************
        Call DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' This adapter's select command is kept and later handed to SqlCommandBuilder, which
        ' derives the insert and update commands for this one-table query from it.
        adpt = New SqlDataAdapter(strSQL, cnTPTDS)
        adpt.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adpt.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        adpt.Fill(dtTable)
        '****************************************************************
        '   Fetching Form 24Q, 26Q, 27Q and 27EQ TDS
        '****************************************************************
        Dim itr As Integer
        Dim drow As DataRow
        Dim cb As SqlCommandBuilder
        Dim dt As SqlDataReader
        For itr = 0 To dtTable.Rows.Count - 1
            dblTotalAmtPaymentOrReceipt = 0
            dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4 = 0
            dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5 = 0
            dblAmtOfTaxDeductedOutOf6 = 0
            dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7 = 0
            dblAmtOfTaxDeductedOn8 = 0
            dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8 = 0
            ' The row is changed in place; nothing reaches the database until the Update call
            ' after the loop.
            drow = dtTable.Rows(itr)
            drow("TAN") = frmAssesseeIndex.txtTAN.Text
            ' Converting a null SectionCode or NatureOfPayment to String raises an error. Control
            ' then jumps to Err_Handler, so no row from this run is saved.
            Dim strSectionCode As String = drow("SectionCode")
            Dim strNatureOfPayment As String = drow("NatureOfPayment")
            ' The lookups receive the raw section code, such as "6CA" or "92B", because the
            ' remapping to the parent section happens only afterwards.
            GetForm24QTotalAmtDetail(strSectionCode)
            GetForm26QTotalAmtDetail(strSectionCode, strNatureOfPayment)
            GetForm27QTotalAmtDetail(strSectionCode, strNatureOfPayment)
            GetForm27EQTotalAmtDetail(strSectionCode, strNatureOfPayment)
            ' Grouped codes collapse to their parent section. The TCS letters A–N and 6CA–6CN
            ' become "206C", and 92A–92C become "192"; other codes stay as stored. For example,
            ' "6CB " trims to "6CB" and is saved as "206C".
            Select Case strSectionCode.Trim
                Case "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "6CA", "6CB", "6CC", "6CD", "6CE", "6CF", "6CG", "6CH", "6CI", "6CJ", "6CK", "6CL", "6CM", "6CN"
                    drow("SectionCode") = "206C"
                Case "92A", "92B", "92C"
                    drow("SectionCode") = "192"
            End Select
            ' Math.Round defaults to banker's rounding, so 2.5 gives 2 and 3.5 gives 4.
            drow("TotalAmtPaymentOrReceipt") = Math.Round(dblTotalAmtPaymentOrReceipt)
            drow("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Math.Round(dblTotalAmtOnWhichTaxRequiredToBeDeductedOutOf4)
            drow("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Math.Round(dblTotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5)
            drow("AmtOfTaxDeductedOutOf6") = Math.Round(dblAmtOfTaxDeductedOutOf6)
            drow("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = Math.Round(dblTotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7)
            drow("AmtOfTaxDeductedOn8") = Math.Round(dblAmtOfTaxDeductedOn8)
            drow("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = Math.Round(dblAmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8)
        Next
        If chkInclude26QB.Checked = True Then
            ' Only 26QB entries with a non-empty AckNo are summed. IsNull turns an empty match
            ' into 0, so the query still returns one row.
            strSQLGetReturnForm = "Select Isnull(Sum(TotalAmtPaid),0) as AmtPaymentOrReceipt,IsNull(Sum(TDS),0) as AmtOfTaxDeducted From [Form 26QB] Where AssesseeNo=@AssesseeNo And FY=@FY And AckNo <> '' "
            cmd = New SqlCommand(strSQLGetReturnForm, cnTPTDS)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            dt = cmd.ExecuteReader

            If dt.Read = True Then
                ' A zero total adds no row. The check also treats non-numeric text as 0 through
                ' Val.
                If Val(dt.Item("AmtPaymentOrReceipt").ToString) > 0 Then
                    ' The total paid fills all three amount columns (payment, required and
                    ' deducted at rate), the TDS sum fills column 6, and the remaining columns are
                    ' zero.
                    drow = dtTable.NewRow
                    drow("AssesseeNo") = Val(lblAssesseeNo.Text)
                    drow("TAN") = frmAssesseeIndex.txtTAN.Text
                    drow("FY") = lblFY.Text
                    drow("SectionCode") = "194IA"
                    drow("NatureOfPayment") = "TDS on sale of property."
                    drow("TotalAmtPaymentOrReceipt") = Val(dt.Item("AmtPaymentOrReceipt").ToString)
                    drow("TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4") = Val(dt.Item("AmtPaymentOrReceipt").ToString)
                    drow("TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5") = Val(dt.Item("AmtPaymentOrReceipt").ToString)
                    drow("AmtOfTaxDeductedOutOf6") = Val(dt.Item("AmtOfTaxDeducted").ToString)
                    drow("TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7") = 0
                    drow("AmtOfTaxDeductedOn8") = 0
                    drow("AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8") = 0
                    dtTable.Rows.Add(drow)
                End If
            End If
            ' The open reader has to be closed before the adapter update runs on the same
            ' connection, because a SqlConnection allows only one open reader at a time.
            dt.Close()
            cmd = Nothing
        End If

        cb = New SqlCommandBuilder(adpt)
        ' Modified rows go out as UPDATEs and the added 194IA row as an INSERT. The command
        ' builder needs the selected table to have a primary or unique key.
        cb.DataAdapter.Update(dtTable)
        '****************************************************************
        '   Refetching Summary Data for Latest Value 
        '****************************************************************

        strSQL = "Select TAN,SectionCode,NatureOfPayment,TotalAmtPaymentOrReceipt,TotalAmtOnWhichTaxRequiredToBeDeductedOutOf4,TotalAmtOnWhichTaxDeductedAtSpecifiedRateOutOf5,AmtOfTaxDeductedOutOf6,TotalAmtOnWhichTaxDeductedLessThanSpecifiedRateOutOf7,AmtOfTaxDeductedOn8,AmtOfTaxDeductedNotDepositedToCentralGovtOutOf6and8,ID From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' This select lists its columns explicitly and ends with ID, which is why the last grid
        ' column is hidden below.
        adpt = New SqlDataAdapter(strSQL, cnTPTDS)
        adpt.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        adpt.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        dtTable.Clear()
        ' A fresh table takes the narrower schema of this select rather than the full-column one
        ' used for the update.
        dtTable = New DataTable
        adpt.Fill(dtTable)
        '****************************************************************
        '   BINDING DATATABLE WITH THE SPREAD SHEET
        '****************************************************************
        sprTDSReport_Sheet1.DataSource = dtTable
        'Hide ID Column From Sheet
        sprTDSReport_Sheet1.Columns(sprTDSReport_Sheet1.ColumnCount - 1).Visible = False
        ' With this select order (TAN, SectionCode, NatureOfPayment), column 2 is NatureOfPayment,
        ' and it is sized to fit its text.
        sprTDSReport_Sheet1.Columns(2).Width = sprTDSReport_Sheet1.Columns(2).GetPreferredWidth
        '****************************************************************
        '   Clearing UP Memory OF Data Adapter Data Table
        '****************************************************************
        adpt.Dispose()
        dtTable.Dispose()
Out:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmTDSReportFor3CD : GenerateTDSReportFromReturnForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume Out clears the error and leaves through the single exit point.
        Resume Out
    End Sub
End Class
