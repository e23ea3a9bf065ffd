' Fills the challan picker with the assessee's saved 282 challans for the chosen assessment year,
' and sets the payment-type code and installment number when a tax-type radio button changes.
' LoadList reads TDS_Challan and builds one display line per row. The advance-tax handler derives
' the installment from the challan date through SetAdvTaxInstallmentNo; the other two handlers
' disable and clear the installment box.
Partial Public Class frmChallan282
    Inherits System.Windows.Forms.Form

    Private Sub LoadList()
        On Error GoTo PROC_ERR

        Call DataGateway.CheckDatabaseConnection()

        Dim strSql As String
        ' Val turns a non-numeric assessee label into 0. Backslashes and single quotes in the year
        ' text are doubled before it is placed inside quotes.
        strSql = "Select * From TDS_Challan  Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ChallanNo='282' And AY ='" & cboAY.Text.Replace("\", "\\").Replace("'", "''") & "'"

        Dim rstTemp As DataTable
        rstTemp = Connect.GetTable(strSql)

        cboChallanList.Items.Clear()

        Dim intCounter As Integer
        Dim strDummy As String
        For intCounter = 0 To rstTemp.Rows.Count - 1
            Dim strHead As String = ""
            ' A null MajorHead becomes an empty string. Any code not listed leaves the head text
            ' empty rather than failing.
            Select Case IIf(IsDBNull(rstTemp.Rows(intCounter).Item("MajorHead")), "", rstTemp.Rows(intCounter).Item("MajorHead"))
                Case "0023"
                    strHead = "HOTEL RECEIPTS TAX"
                Case "0024"
                    strHead = "INTEREST TAX"
                Case "0028"
                    strHead = "EXPENDITURE/OTHER TAX"
                Case "0034"
                    strHead = "SECURITIES TRANSACTION TAX"
                Case "0031"
                    strHead = "ESTATE DUTY"
                Case "0032"
                    strHead = "WEALTH TAX"
                Case "0033"
                    strHead = "GIFT TAX"
            End Select
            ' Builds "AY <year> | <head> | Rs.<total> | <ChallanID>". For example, head "0032"
            ' with Total 1500.00 gives "... | WEALTH TAX | Rs.1500 | ...". A null Total shows as
            ' Rs.0.
            strDummy = "AY " & IIf((IsDBNull(rstTemp.Rows(intCounter).Item("AY"))), "", rstTemp.Rows(intCounter).Item("AY")).ToString & " | " & strHead & " | " & "Rs." & Val(IIf((IsDBNull(rstTemp.Rows(intCounter).Item("Total"))), 0, rstTemp.Rows(intCounter).Item("Total")).ToString) & " | " & IIf((IsDBNull(rstTemp.Rows(intCounter).Item("ChallanID"))), "", rstTemp.Rows(intCounter).Item("ChallanID")).ToString
            cboChallanList.Items.Add(strDummy)
        Next
PROC_EXIT:
        Exit Sub
PROC_ERR:
        ' Any failure shows a message and exits, so the list may be left only partly filled.
        MsgBox("Error at frmChallan282 : LoadList " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Checked is not tested, so this runs when the button is cleared as well as when it is set.
    ''' </summary>
    Private Sub radAdvTax_CheckedChanged(sender As Object, e As EventArgs) Handles radAdvTax.CheckedChanged
        strTypeOFPayment = "100"
        txtInstallmentNo.Enabled = True
        SetAdvTaxInstallmentNo()
    End Sub

    Private Sub SetAdvTaxInstallmentNo()
        On Error GoTo PROC_ERR

        Dim bytInstallment As Byte
        If IsDate(mskChallanDate.Text) Then
            Dim intDay As Integer = CDate(mskChallanDate.Text).Day
            Dim intMonth As Integer = CDate(mskChallanDate.Text).Month

            ' And binds tighter than Or. Months 4 to 8 match on any day, and September only up to
            ' the 15th.
            If intMonth = 4 Or intMonth = 5 Or intMonth = 6 Or intMonth = 7 Or intMonth = 8 Or intMonth = 9 And intDay <= 15 Then
                bytInstallment = 1
            ElseIf intMonth = 9 And intDay > 15 Or intMonth = 10 Or intMonth = 11 Or intMonth = 12 And intDay <= 15 Then
                bytInstallment = 2
            ElseIf intMonth = 12 And intDay > 15 Or intMonth = 1 Or intMonth = 2 Or intMonth = 3 And intDay <= 15 Then
                bytInstallment = 3
            ElseIf intMonth = 3 And intDay > 15 Then
                bytInstallment = 4
            End If
            ' Every calendar date falls into exactly one branch, so the value is always 1 to 4
            ' here.
            txtInstallmentNo.Text = bytInstallment
            txtInstallmentNo.Focus()
        Else
            ' A blank or invalid challan date yields "0" instead of an installment.
            txtInstallmentNo.Text = "0"
        End If

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmChallan282 : SetAdvTaxInstallmentNo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    Private Sub radSATax_CheckedChanged(sender As Object, e As EventArgs) Handles radSATax.CheckedChanged
        strTypeOFPayment = "300"
        txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""
    End Sub

    Private Sub radRegularAssmtTax_CheckedChanged(sender As Object, e As EventArgs) Handles radRegularAssmtTax.CheckedChanged
        strTypeOFPayment = "400"
        txtInstallmentNo.Enabled = False
        txtInstallmentNo.Text = ""
    End Sub

End Class
