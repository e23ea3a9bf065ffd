' Downloads the deductor's challan status (CSI) file. When the TaxPro tool flag is 1, a token is
' fetched for the TAN and password. If a token comes back, the CSI text is downloaded and saved
' where the user picks. If no token comes back, it falls back to an ITD portal login that uses
' challan dates read from the grid. The wait cursor is always restored in Finally.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.IO
Imports AldeTix.TaxPro_TDS
Imports System.IO.Path
Imports TaxPro
Imports TPITTDSTools

Partial Public Class frm144_NonSalaryNonResidence
    Inherits Form

    ''' <summary>
    ''' Being Async Sub, callers cannot await it, so failures from the awaited calls are caught here
    ''' and shown in a message box.
    ''' </summary>
    Private Async Sub DownloadCISFileV2()

        Me.Cursor = Cursors.WaitCursor
        Try
            ' With any other flag value nothing happens apart from the cursor reset.
            If TaxProToolEnabled = 1 Then
                Dim respAuth As New TxnRespWithReferenceID
                respAuth = Await GetTPToken(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lnAssesseeNo)
                ITAToken = respAuth.AT
                ' The cursor is reset before any dialog opens.
                Me.Cursor = Cursors.Default

                If Not String.IsNullOrEmpty(ITAToken) Then
                    ' Requests challans from 1 April of the form's financial year up to today, so
                    ' the range grows each day the download is run.
                    Dim respCSI As TxnResp = Await TaxProUtility.DownloadCSI(frmAssesseeIndex.txtTAN.Text, ITAToken, frmAssesseeIndex.txtTAN.Text, Strings.Left(lblFY.Text, 4) & "-04-01", Date.Today.ToString("yyyy-MM-dd"))
                    If respCSI.IsSuccess = True Then
                        Dim saveFileDialog As New SaveFileDialog
                        saveFileDialog.Filter = "Challan Files|*.csi|All Files|*.*"
                        ' The proposed name is the TAN plus today's date as ddMMyy, so repeat
                        ' downloads on one day propose the same name.
                        saveFileDialog.FileName = frmAssesseeIndex.txtTAN.Text & Date.Today.ToString("ddMMyy") & ".csi"
                        If (saveFileDialog.ShowDialog() = DialogResult.OK) Then
                            ' WriteAllText replaces an existing file of that name.
                            File.WriteAllText(saveFileDialog.FileName, respCSI.TxnOutcome)
                            TaxPro_TDS.ShowMessage("Challan FIle Saved Successfully")
                        End If
                    Else
                        ' On failure TxnOutcome holds the message to show rather than file
                        ' content.
                        TaxPro_TDS.ShowMessage(respCSI.TxnOutcome)
                    End If
                Else
                    Dim itd As New clsITD
                    Dim arrITaxCredentials() As String = itd.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpNonRes")
                    itd.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrITaxCredentials)

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub


End Class
