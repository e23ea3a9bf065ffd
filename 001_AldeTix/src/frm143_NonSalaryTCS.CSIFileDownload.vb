' Downloads a challan CSI file for the deductor's TAN, but only when the TaxPro tool flag is 1. A
' token is requested first. If the token is empty, control falls back to the clsITD login path.
' Otherwise the file is fetched for the financial year so far and saved where the user chooses.
' Errors appear in a message box.
Imports System.Data.OleDb
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports System.Web
Imports System.IO
Imports TPITTDSTools.TaxProTDS2026
Imports System.Data.SqlClient
Imports TPITTDSTools
Imports AldeTix.clsAddPAN
Imports TPITTDSTools.TaxProTDS2026.TP_Tool

Partial Public Class frm143_NonSalaryTCS
    Inherits Form

    Private Async Sub DownloadCISFileV2()
        Me.Cursor = Cursors.WaitCursor
        Try
            If TaxPro_TDS.TaxProToolEnabled = 1 Then

                'Add Latest Code of GetTPToken
                Dim res As New TxnRespWithReferenceID()
                ' The token is taken from the response's AT and kept in ITAToken; an empty value
                ' selects the fallback path below.
                res = Await GetTPToken(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lnAssesseeNo)
                ITAToken = res.AT
                ' The wait cursor is cleared here, so the fallback login and the save dialog run
                ' with the normal cursor.
                Me.Cursor = Cursors.Default 'Add 18 JUL 2025
                If String.IsNullOrEmpty(ITAToken) Then
                    ' ---------------- Old technique  -----------------------
                    Dim ObjclsITD As New clsITD
                    ' Challan start dates are read from the challan grid for the selected return
                    ' type and financial year, then handed to loginITD.
                    Dim ChallanStartDate As String() = ObjclsITD.GetDateFromChallan(Me.sprChallan_Sheet1, Me.cboReturnType.Text, Me.lblFY.Text, "NonSalCorpTCS")
                    ObjclsITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Me.lblFY.Text, ChallanStartDate)
                    ' ---------------- Old technique  -----------------------
                Else
                    ' The download covers 1 April of the form's financial year up to today, both as yyyy-MM-dd.
                    Dim resc As TxnResp = Await TaxProUtility.DownloadCSI(frmAssesseeIndex.txtTAN.Text, ITAToken, frmAssesseeIndex.txtTAN.Text, Strings.Left(lblFY.Text, 4) & "-04-01", DateTime.Today.ToString("yyyy-MM-dd"))
                    ' TxnOutcome carries the file text on success and the error message on
                    ' failure; a label starting "2024" gives a range from 2024-04-01.
                    If resc.IsSuccess Then

                        Dim sfd As New SaveFileDialog()
                        sfd.Filter = "Challan Files|*.csi|All Files|*.*"
                        sfd.FileName = frmAssesseeIndex.txtTAN.Text & DateTime.Today.ToString("ddMMyy") & ".csi"
                        If sfd.ShowDialog() = DialogResult.OK Then
                            ' This overwrites any existing file at the chosen path; cancelling the
                            ' dialog writes nothing.
                            File.WriteAllText(sfd.FileName, resc.TxnOutcome)
                            TaxPro_TDS.ShowMessage("Challan FIle Saved Successfully")

                        End If

                    Else
                        TaxPro_TDS.ShowMessage(resc.TxnOutcome)
                    End If
                End If

            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        Finally
            ' The cursor is reset again here because the early reset is skipped when GetTPToken
            ' throws.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
