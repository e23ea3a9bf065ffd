' Implements the certificate-deletion and close buttons of the Form 16 screen. Deleting asks for
' confirmation, then removes the selected deductor's rows from seven certificate tables. Every
' delete is filtered by the same assessee number, assessment-year prefix and form type. Afterwards
' it refreshes the saved list and resets the form. Any error shows a message box instead of
' propagating.
Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo Err_Handler
        Dim _SQL As String

        ' Stays empty when no radio button is checked, so the deletes then match only rows whose
        ' FormType is an empty string.
        Dim _FormType As String = ""

        If radManual.Checked = True Then
            _FormType = "16New-Manual"
        ElseIf rad24Q.Checked = True Then
            _FormType = "16New-24Q"
        ElseIf radComputation.Checked = True Then
            _FormType = "16New-Corporate"
        End If
        ' Nothing is deleted unless the user answers Yes; No skips straight to the exit.
        If MsgBox("This will delete all the data of all certificate of Selected Deductor. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' AY uses only the first four characters of txtAY, with quotes doubled, so "2023-24"
            ' becomes '2023'. lblAssesseeNo.Text goes in unquoted, so it must hold a numeric
            ' value.
            _SQL = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            ' The connection check is repeated before each of the seven statements.
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_Form_16New_PartB Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_Form16New_ChapVIA_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_Form16New_OtherDeduction10_Details Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            _SQL = "Delete From TDS_TRACES_Form16_Payment_Summary Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & _FormType & "'"
            DataGateway.CheckDatabaseConnection()
            Connect.RunSql(_SQL)

            ' Reached only if all seven deletes ran without raising an error.
            MsgBox("All Certificate Deleted Successfully")
            LoadSavedList()
            ResetForm(False)
        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        ' An error in any delete jumps here, skipping the remaining deletes, the list reload and
        ' the reset.
        MsgBox("Error at frmForm130_16 : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
