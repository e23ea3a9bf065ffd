' Partial form class that sets PANFlag on the salary TDS transaction rows of the selected
' assessee, quarter and return type, and opens an annual salary computation form for Q4. It also
' swaps button images on hover and leave, and handles the print preview and e-payment menu items.
' The SQL paths read lblFY, lblAssesseeNo, cboQuarter and cboReturnType, so those must be filled
' before UpdatePANFlag runs. UpdatePANFlag makes two updates in order: first it sets 'Y' on rows
' whose real PAN is not in the invalid list, then 'N' on rows whose PAN is in it. Every hover
' handler uses frmAssesseeIndex.btnImage as the shared image source.
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strInvalidPANList is a caret-separated list that becomes an SQL IN list by replacing each ^
    ''' with ','. For example, P1^P2 becomes 'P1','P2'. An empty list gives IN(''), and blank PANs
    ''' are already excluded, so the 'Y' pass then covers every qualifying row and the 'N' pass
    ''' matches none.
    ''' </summary>
    Private Sub UpdatePANFlag(strInvalidPANList As String)
        On Error GoTo Err_Line
        Dim strQry As String, strTableName As String
        ' The table is per financial year and is quoted with brackets, or backticks on MySQL,
        ' because the year text has a hyphen. For example, lblFY "2018-2019" gives
        ' [TDS_SalaryTDSTransaction_2018-2019].
        If blnIsMySql = False Then
            strTableName = "[TDS_SalaryTDSTransaction_" + lblFY.Text + "]"
        Else
            strTableName = "`TDS_SalaryTDSTransaction_" + lblFY.Text + "`"
        End If
        ' Called before any update statement is built or run.
        CheckTDSSalaryTDSComputationTable("")
        ' Doubling quotes keeps a quote inside a PAN from ending the SQL literal. It must run
        ' before the ^ replacement, or the delimiters that replacement adds would be doubled as
        ' well.
        strInvalidPANList = strInvalidPANList.Replace("'", "''")

        ' An Original return updates every matching row. Any other return type updates only rows
        ' whose UpdationMode is Add, PanUpdate or Update.
        If cboReturnType.Text = "Original" Then
            ' The 'Y' pass skips the placeholder PAN values and blank PANs, and any PAN named in
            ' the invalid list.
            strQry = "Update " + strTableName + " Set PANFlag='Y' " +
                "Where AssesseeNo =" + Str(lblAssesseeNo.Text) + " And Quarter ='" + cboQuarter.Text + "' " +
                "And ReturnType = '" + cboReturnType.Text + "' " +
                " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " +
                " And PAN Not IN( '" + strInvalidPANList.Replace("^", "','") + "') " +
                " "
        Else
            ' Same filter as the Original branch, plus the UpdationMode restriction.
            strQry = "Update " + strTableName + " Set PANFlag='Y' " +
            "Where AssesseeNo =" + Str(lblAssesseeNo.Text) + " And Quarter ='" + cboQuarter.Text + "' " +
            "And ReturnType = '" + cboReturnType.Text + "' And UpdationMode IN ('Add','PanUpdate','Update') " +
            "And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " +
                " And PAN Not IN('" + strInvalidPANList.Replace("^", "','") + "') " +
            " "
        End If

        ' The connection is checked once, before the first RunSql; the second RunSql relies on the
        ' same check.
        CheckDatabaseConnection()
        RunSql(strQry)

        ' The 'N' pass uses the same filters with IN instead of NOT IN, so the two passes touch
        ' disjoint row sets. Rows with a placeholder or blank PAN are changed by neither pass and
        ' keep their old flag.
        If cboReturnType.Text = "Original" Then
            strQry = "Update " + strTableName + " Set PANFlag='N' " +
                "Where AssesseeNo =" + Str(lblAssesseeNo.Text) + " And Quarter ='" + cboQuarter.Text + "' " +
                "And ReturnType = '" + cboReturnType.Text + "' " +
                " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " +
                " And PAN IN( '" + strInvalidPANList.Replace("^", "','") + "') " +
                " "
        Else

            strQry = "Update " + strTableName + " Set PANFlag='N' " +
            "Where AssesseeNo =" + Str(lblAssesseeNo.Text) + " And Quarter ='" + cboQuarter.Text + "' " +
            "And ReturnType = '" + cboReturnType.Text + "' And UpdationMode IN ('Add','PanUpdate','Update') " +
            "And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " +
                " And PAN IN('" + strInvalidPANList.Replace("^", "','") + "') " +
            " "
        End If
        ' An error raised by either update jumps to Err_Line, so if the first update raises, the
        ' second one never runs.
        RunSql(strQry)

Exit_Line:
        Exit Sub
Err_Line:
        ' Errors are reported in a message box and the sub exits; nothing is passed back to the
        ' caller.
        MsgBox("frmSalaryTDSComputation - UpdatePANFlag :" & vbCrLf & Err.Description)
        Resume Exit_Line
    End Sub

    ''' <summary>
    ''' Opens the annual salary form that matches the financial year, and only when Q4 is selected.
    ''' </summary>
    Private Sub btnF12_Click(sender As Object, e As EventArgs) Handles btnF12.Click
        On Error GoTo err_line
        ' This is a string comparison, which works because FY texts share the same fixed format.
        ' "2019-2020" and "2018-2019" take the FY1819New form, while "2017-2018" sorts lower and
        ' takes the older form.
        If lblFY.Text >= "2018-2019" Then
            ' Any quarter other than Q4 only shows an information message; no form is opened.
            If cboQuarter.Text = "Q4" Then
                ' The default form instance gets its MDI parent and its labels set before Show.
                ' The assessee number comes from lnAssesseeNo, not from lblAssesseeNo.
                frmAnnualSalaryComputationFY1819New.MdiParent = Me.MdiParent
                frmAnnualSalaryComputationFY1819New.lblReturnType.Text = cboReturnType.Text
                frmAnnualSalaryComputationFY1819New.lblAssesseeNo.Text = lnAssesseeNo.ToString
                frmAnnualSalaryComputationFY1819New.lblFY.Text = lblFY.Text
                frmAnnualSalaryComputationFY1819New.lblDeductorName.Text = strAssesseeName
                frmAnnualSalaryComputationFY1819New.Show()
                ' BringToFront raises the form when it is already open behind other MDI children.
                frmAnnualSalaryComputationFY1819New.BringToFront()
            Else
                MsgBox("Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4", MsgBoxStyle.Information)
            End If
        Else
            ' Same flow as the branch above, but it fills and shows the form used for years before
            ' 2018-2019.
            If cboQuarter.Text = "Q4" Then
                frmAnnualSalaryComputation.MdiParent = Me.MdiParent
                frmAnnualSalaryComputation.lblReturnType.Text = cboReturnType.Text
                frmAnnualSalaryComputation.lblAssesseeNo.Text = lnAssesseeNo.ToString
                frmAnnualSalaryComputation.lblFY.Text = lblFY.Text
                frmAnnualSalaryComputation.lblDeductorName.Text = strAssesseeName
                frmAnnualSalaryComputation.Show()
                frmAnnualSalaryComputation.BringToFront()
            Else
                MsgBox("Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4", MsgBoxStyle.Information)
            End If
        End If
exit_line:
        Exit Sub
err_line:
        ' Any error in either branch ends here with a message box, and the sub then exits.
        MsgBox("Error at frmSalaryTDSComputation : btnF12_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume exit_line
    End Sub

    ''' <summary>
    ''' Every hover and leave pair below follows this pattern. On hover the button shows
    ''' btnImage.Image, and on leave it goes back to btnImage.BackgroundImage.
    ''' </summary>
    Private Sub btnCancelDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The close button uses the same hover and leave image pair.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDownloadChallan_MouseHover(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDownloadChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF1_MouseHover(sender As Object, e As EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(sender As Object, e As EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF10_MouseHover(sender As Object, e As EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(sender As Object, e As EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF11_MouseHover(sender As Object, e As EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(sender As Object, e As EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Hover styling for btnF12, whose click handler above opens the annual salary form.
    ''' </summary>
    Private Sub btnF12_MouseHover(sender As Object, e As EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(sender As Object, e As EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(sender As Object, e As EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(sender As Object, e As EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(sender As Object, e As EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(sender As Object, e As EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF4_MouseHover(sender As Object, e As EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(sender As Object, e As EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(sender As Object, e As EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As Object, e As EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As Object, e As EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As Object, e As EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As Object, e As EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As Object, e As EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As Object, e As EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As Object, e As EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(sender As Object, e As EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(sender As Object, e As EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The import, OK, save and verify buttons below use the same image pair.
    ''' </summary>
    Private Sub btnImportTextFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOkDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOkDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyChallan_MouseHover(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The print title is built from the current deductor, year, quarter and return type. For
        ' example, it reads "TDS Transaction - Deductor : X - F.Y. 2018-2019 - Quarter : Q4 -
        ' Original".
        PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " + lblDeductorName.Text + " - F.Y. " + lblFY.Text + " - Quarter : " + cboQuarter.Text + " - " + cboReturnType.Text,
            "TaxPro e-TDS")
    End Sub

    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToolStripMenuItem.Click
        ' WebPayment is called with no arguments, so nothing from this form's current selection is
        ' passed to it from here.
        WebPayment()
    End Sub
End Class
