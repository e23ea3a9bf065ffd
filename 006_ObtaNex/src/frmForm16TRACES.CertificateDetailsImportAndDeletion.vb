Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FVUFields is read up to index 31, so the array needs at least 32 elements or the error
    ''' handler ends the call. Any error shows a message and exits. Rows already written by earlier
    ''' UpdateDataSet or RunSql calls in the same call are not undone here.
    ''' </summary>
    Private Sub ReadCertificateDetails(ByVal FVUFields() As String)
        On Error GoTo Err1

        Dim strSql As String
        Dim rsTraces_Certificate_Info As DataTable
        Dim rowTraces_Certificate_Info As DataRow
        Dim rsTraces_Summary As DataTable
        Dim rowTraces_Summary As DataRow

        Dim rs16BIndDetails As DataTable
        Dim row16BIndDetails As DataRow

        Dim rs16BDetails As DataTable
        Dim row16BDetails As DataRow

        ' A certificate number different from the last call's starts a new header. One row is
        ' written, and the running totals and the remembered receipt are reset, so totals never
        ' mix two certificates.
        If strPrevCertNo <> FVUFields(30) Then
            strPrevCertNo = FVUFields(30)

            ' The selected rows are not inspected. The table only supplies the columns for NewRow,
            ' and UpdateDataSet writes the added row back using this same query.
            strSql = "Select * From TDS_TRACES_Certificate_Info_16 " & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & Me.strCertificateAY & "' And FormType='16' And CertificateNo='" & SqlText(FVUFields(30)) & "'"
            Call DataGateway.CheckDatabaseConnection()
            rsTraces_Certificate_Info = New DataTable
            rsTraces_Certificate_Info = Connect.GetTable(strSql)
            rowTraces_Certificate_Info = rsTraces_Certificate_Info.NewRow
            rowTraces_Certificate_Info("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            rowTraces_Certificate_Info("AY") = Me.strCertificateAY
            rowTraces_Certificate_Info("FormType") = "16"
            rowTraces_Certificate_Info("CertificateNo") = FVUFields(30)
            rowTraces_Certificate_Info("DeducteePAN") = FVUFields(1)
            rowTraces_Certificate_Info("DeducteeName") = FVUFields(2)
            rowTraces_Certificate_Info("Address1") = FVUFields(3)
            rowTraces_Certificate_Info("Address2") = FVUFields(4)
            rowTraces_Certificate_Info("Address3") = FVUFields(5)
            rowTraces_Certificate_Info("Address4") = FVUFields(6)
            rowTraces_Certificate_Info("Address5") = FVUFields(7)

            rsTraces_Certificate_Info.Rows.Add(rowTraces_Certificate_Info)
            Call Connect.UpdateDataSet(strSql, rsTraces_Certificate_Info)

            dblTotalDeducted = 0
            dblTotalDeposited = 0
            strPreviousReceiptNo = ""
        End If

        strSql = "Select * From TDS_TRACES_Form16_Payment_Summary" & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & Me.strCertificateAY & "' And FormType='16' And ReceiptNo='" & SqlText(FVUFields(15)) & "' And CertificateNo='" & SqlText(FVUFields(30)) & "'"
        Call DataGateway.CheckDatabaseConnection()
        rsTraces_Summary = New DataTable
        rsTraces_Summary = Connect.GetTable(strSql)
        ' A receipt number different from the previous call's starts a new summary row, and its
        ' deducted and deposited amounts are added to the running totals. A repeat of the same
        ' receipt reuses the first stored row, adds to its AmtPaid, and overwrites the tax amounts
        ' without adding them to the totals again. For example, two records of one receipt with
        ' AmtPaid 100 and 50 leave AmtPaid 150.
        If strPreviousReceiptNo <> FVUFields(15) Then
            strPreviousReceiptNo = FVUFields(15)

            rowTraces_Summary = rsTraces_Summary.NewRow
            rowTraces_Summary("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            rowTraces_Summary("AY") = Me.strCertificateAY
            rowTraces_Summary("AmtPaid") = Val(FVUFields(8))
            rowTraces_Summary("TaxAmtDeducted") = Val(FVUFields(12))
            dblTotalDeducted = dblTotalDeducted + Val(FVUFields(12))
            rowTraces_Summary("TaxAmtDeposited") = Val(FVUFields(13))
            dblTotalDeposited = dblTotalDeposited + Val(FVUFields(13))
            rowTraces_Summary("ReceiptNo") = FVUFields(15)
            ' Field 31 less 2 gives the quarter number, so "5" gives "Q3". Val of an empty or
            ' non-numeric field is 0, which gives "Q-2".
            rowTraces_Summary("Quarter") = "Q" & (Val(FVUFields(31)) - 2)
            rowTraces_Summary("BookingStatus") = FVUFields(11)
            rowTraces_Summary("CertificateNo") = FVUFields(30)
            rowTraces_Summary("FormType") = "16"
            rsTraces_Summary.Rows.Add(rowTraces_Summary)
        Else
            ' If no stored row matches this receipt and certificate, a fresh row is built, and it
            ' is added only in that case.
            If rsTraces_Summary.Rows.Count = 0 Then
                rowTraces_Summary = rsTraces_Summary.NewRow
            Else
                rowTraces_Summary = rsTraces_Summary.Rows(0)
            End If
            strPreviousReceiptNo = FVUFields(15)
            rowTraces_Summary("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            rowTraces_Summary("AY") = Me.strCertificateAY
            rowTraces_Summary("AmtPaid") = Val(IIf(IsDBNull(rowTraces_Summary("AmtPaid")) = True, 0, rowTraces_Summary("AmtPaid"))) + Val(FVUFields(8))
            rowTraces_Summary("TaxAmtDeducted") = Val(FVUFields(12))
            rowTraces_Summary("TaxAmtDeposited") = Val(FVUFields(13))
            rowTraces_Summary("ReceiptNo") = FVUFields(15)
            rowTraces_Summary("Quarter") = "Q" & (Val(FVUFields(31)) - 2)
            rowTraces_Summary("BookingStatus") = FVUFields(11)
            rowTraces_Summary("CertificateNo") = FVUFields(30)
            rowTraces_Summary("FormType") = "16"
            If rsTraces_Summary.Rows.Count = 0 Then
                rsTraces_Summary.Rows.Add(rowTraces_Summary)
            End If
        End If
        Call Connect.UpdateDataSet(strSql, rsTraces_Summary)

        ' Runs on every record, so the header always holds the totals up to this record.
        ' Math.Round and CLng both round halves to even, so 1234.5 becomes 1234 in both the figure
        ' and the words.
        strSql = "Update TDS_TRACES_Certificate_Info_16 Set " & "TotalTDSDeducted=" & Math.Round(dblTotalDeducted, 0).ToString & "," & "TotalTDSDeposited=" & Math.Round(dblTotalDeposited, 0).ToString & "," & "AmtToWord  ='" & TaxPro_TDS.AmtToWords(CLng(dblTotalDeducted)) & "'" & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & Me.strCertificateAY & "' And FormType='16' And CertificateNo='" & SqlText(FVUFields(30)) & "'"
        Call Connect.RunSql(strSql)

        strSql = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 " & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & Me.strCertificateAY & "' And FormType='16' " & " And CertificateNo='" & SqlText(FVUFields(30)) & "'"
        Call DataGateway.CheckDatabaseConnection()
        rs16BDetails = New DataTable
        rs16BDetails = Connect.GetTable(strSql)
        ' An empty challan serial number means the record has no Annexure II entry. Each non-empty
        ' one adds a new row.
        If FVUFields(24) <> "" Then
            row16BDetails = rs16BDetails.NewRow
            row16BDetails("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            row16BDetails("AY") = Me.strCertificateAY
            row16BDetails("TaxDeposited") = Val(FVUFields(22))
            row16BDetails("BankBranchBSRCode") = FVUFields(23)
            row16BDetails("ChallanSrNo") = FVUFields(24)
            ' Field 25 is split by position: the last two characters are the day, characters 6 and
            ' 7 the month, and the first four the year. For example, "2019-07-15" becomes
            ' "15/07/2019". CDate parses that under the current culture, and the value is stored
            ' as "15-07-2019". A value that does not parse raises an error and ends the call.
            row16BDetails("TaxDepositedDate") = CDate(Microsoft.VisualBasic.Right(Trim(FVUFields(25)), 2) & "/" & Microsoft.VisualBasic.Mid(Trim(FVUFields(25)), 6, 2) & "/" & Microsoft.VisualBasic.Left(Trim(FVUFields(25)), 4)).ToString("dd-MM-yyyy")
            row16BDetails("BookingStatus") = FVUFields(26)
            row16BDetails("CertificateNo") = FVUFields(30)
            row16BDetails("FormType") = "16"
            row16BDetails("DeducteePAN") = FVUFields(1)
            rs16BDetails.Rows.Add(row16BDetails)
            Call Connect.UpdateDataSet(strSql, rs16BDetails)
        End If

        strSql = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 " & " Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & Me.strCertificateAY & "' And FormType='16' " & " And CertificateNo='" & SqlText(FVUFields(30)) & "'"
        Call DataGateway.CheckDatabaseConnection()
        rs16BIndDetails = New DataTable
        rs16BIndDetails = Connect.GetTable(strSql)
        If FVUFields(17) <> "" Then
            row16BIndDetails = rs16BIndDetails.NewRow
            row16BIndDetails("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
            row16BIndDetails("AY") = Me.strCertificateAY
            row16BIndDetails("TaxDeposited") = Val(FVUFields(17))
            row16BIndDetails("ReceiptNo0f24G") = FVUFields(18)
            row16BIndDetails("DDOSeqNo") = FVUFields(19)
            row16BIndDetails("TaxDepositedDate") = CDate(Microsoft.VisualBasic.Right(Trim(FVUFields(20)), 2) & "/" & Microsoft.VisualBasic.Mid(Trim(FVUFields(20)), 6, 2) & "/" & Microsoft.VisualBasic.Left(Trim(FVUFields(20)), 4)).ToString("dd-MM-yyyy")
            row16BIndDetails("BookingStatus") = FVUFields(21)
            row16BIndDetails("CertificateNo") = FVUFields(30)
            row16BIndDetails("FormType") = "16"
            row16BIndDetails("DeducteePAN") = FVUFields(1)
            rs16BIndDetails.Rows.Add(row16BIndDetails)
            Call Connect.UpdateDataSet(strSql, rs16BIndDetails)
        End If

ExitPart:
        Exit Sub
Err1:
        MsgBox("Error at frmForm16Traces : ReadCertificateDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before the method leaves through ExitPart.
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Certificate-keyed tables are matched on txtCertificateNo, while Part B and the salary detail
    ''' tables are matched on txtEmployeePAN, so the two boxes must describe the same certificate.
    ''' The AY filter is the first four characters of txtAY; for example, "2019-20" is matched as
    ''' "2019".
    ''' </summary>
    Private Sub btnDeleteSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSelected.Click
        On Error GoTo Err1
        Dim strSQL As String

        strSQL = ""

        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strSQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And CertificateNo='" & SqlText(Me.txtCertificateNo.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And CertificateNo='" & SqlText(Me.txtCertificateNo.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And CertificateNo='" & SqlText(Me.txtCertificateNo.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)

            ' From here the filter is the employee PAN rather than the certificate number, so
            ' these deletes remove all of that employee's Part B details for the year.
            strSQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And EmployeePAN='" & SqlText(Me.txtEmployeePAN.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And DeducteePAN='" & SqlText(Me.txtEmployeePAN.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And DeducteePAN='" & SqlText(Me.txtEmployeePAN.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And DeducteePAN='" & SqlText(Me.txtEmployeePAN.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And DeducteePAN='" & SqlText(Me.txtEmployeePAN.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            ' The payment summary goes back to matching on the certificate number.
            strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And CertificateNo='" & SqlText(Me.txtCertificateNo.Text) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            MsgBox("Certificate Deleted Successfully")
            LoadSavedList()
        End If
ExitPart:
        Exit Sub
Err1:
        ' An error skips the remaining deletes, and the success message and list reload are
        ' skipped with them. Tables already cleared stay cleared.
        MsgBox("Error at frmForm16Traces : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Clears the same nine tables as the single delete, filtered only on assessee, AY prefix and
    ''' form type, so every certificate of that year is removed.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo Err1
        Dim strSQL As String

        If MsgBox("This will delete all the data of all certificate of Selected Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strSQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            strSQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & Me.lblAssesseeNo.Text & " And AY='" & SqlText(Microsoft.VisualBasic.Left(Me.txtAY.Text, 4)) & "' And FormType='16'"
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strSQL)
            MsgBox("All Certificate Deleted Successfully")
            Call LoadSavedList()
        End If
ExitPart:
        Exit Sub
Err1:
        MsgBox("Error at frmForm16Traces : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
