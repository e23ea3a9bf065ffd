' Removes saved certificate data from nine tables for the current assessee, assessment year and
' form type, either for one certificate or for all of them. Both delete handlers take the form
' type from the checked radio button, ask for confirmation, build one DELETE statement per table
' by string concatenation, and call the connection check before each RunSql call. Afterwards they
' refresh the saved list through LoadSavedList, and the delete-all path also resets the form. Any
' runtime error jumps to a handler that shows a message and exits.
Imports MySql.Data.MySqlClient
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

#Region "Delete"

    ''' <summary>
    ''' Deletes one certificate by matching rows on AssesseeNo, AY and FormType plus either the
    ''' certificate number or the employee PAN, depending on the table.
    ''' </summary>
    Private Sub btnDeleteSelected_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteSelected.Click
        On Error GoTo Err_Renamed
        Dim SQL, FormType As String
        SQL = ""
        FormType = ""

        ' If no radio button is checked, FormType stays empty and every WHERE clause matches only
        ' rows whose FormType is ''.
        If radManual.Checked = True Then
            FormType = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            FormType = "16-24Q"
        ElseIf radComputation.Checked = True Then
            FormType = "16-Corporate"
        End If

        ' Nothing is deleted unless the user answers Yes. Answering No falls through to Exit Sub.
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Only the first four characters of the AY box are used, so "2023-24" becomes "2023".
            ' Backslashes and single quotes are doubled so the value fits inside a quoted literal,
            ' so O'Neil becomes O''Neil.
            Dim sAY As String = Strings.Left(txtAY.Text, 4).Replace("\", "\\").Replace("'", "''")
            Dim sCertificateNo As String = txtCertificateNo.Text.Replace("\", "\\").Replace("'", "''")
            Dim sEmployeePAN As String = txtEmployeePAN.Text.Replace("\", "\\").Replace("'", "''")

            ' AssesseeNo is concatenated without quotes, so the label must hold a numeric value or
            ' the statement fails and control goes to the error handler.
            SQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And CertificateNo='" & sCertificateNo & "' And FormType='" & FormType & "'"
            ' The connection check is repeated before every statement rather than done once for
            ' the batch.
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And CertificateNo='" & sCertificateNo & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And CertificateNo='" & sCertificateNo & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            ' Part B and the four detail tables below are matched by the employee PAN instead of
            ' the certificate number. The detail tables hold it in a DeducteePAN column.
            SQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And EmployeePAN='" & sEmployeePAN & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And DeducteePAN='" & sEmployeePAN & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And DeducteePAN='" & sEmployeePAN & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And DeducteePAN='" & sEmployeePAN & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And DeducteePAN='" & sEmployeePAN & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            ' Payment summary rows go back to matching by certificate number.
            SQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And CertificateNo='" & sCertificateNo & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            MsgBox("Certificate Deleted Successfully", MsgBoxStyle.Information)
            ' Reloads the saved list so the deleted certificate no longer appears. Unlike the
            ' delete-all handler, this one leaves the entry fields as they are.
            LoadSavedList()
        End If
Err_Handle:
        Exit Sub
' Reached on any runtime error. Resume jumps back to Exit Sub, so deletes that already ran stay
' done and the remaining ones are skipped.
Err_Renamed:
        MsgBox("Error at frmForm16 : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handle
    End Sub

    ''' <summary>
    ''' Deletes every certificate for the assessee, year and form type. It runs the same nine
    ''' deletes as the single-certificate handler, without the certificate and PAN filters.
    ''' </summary>
    Private Sub btnDeleteAll_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo Err_Renamed
        Dim SQL, FormType As String
        FormType = ""
        If radManual.Checked = True Then
            FormType = "16-Manual"
        ElseIf rad24Q.Checked = True Then
            FormType = "16-24Q"
        ElseIf radComputation.Checked = True Then
            FormType = "16-Corporate"
        End If

        If MsgBox("This will delete all the data of all certificate of Selected Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' Applies the same four-character year and escaping as the single delete. No
            ' certificate number or PAN is read here.
            Dim sAY As String = Strings.Left(txtAY.Text, 4).Replace("\", "\\").Replace("'", "''")

            SQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form_16_PartB Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_ChapVIA_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Deduction10_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Investment_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Other_Income_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            SQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & sAY & "' And FormType='" & FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(SQL)

            MsgBox("All Certificate Deleted Successfully", MsgBoxStyle.Information)
            LoadSavedList()
            ' Resets the form after the bulk delete, because the certificate it showed no longer
            ' exists.
            ResetForm(False)
        End If
Err_Handle:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm16 : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handle
    End Sub

#End Region

    ''' <summary>
    ''' Closes the form directly, with no confirmation step.
    ''' </summary>
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


End Class
