' Fetches a .csi challan file for the deductor's TAN, but only when the tax-pro tool flag is 1. It
' first requests a token through a service call. If a token comes back, the file is downloaded and
' saved where the user chooses; if not, the clsITD login flow runs instead, fed with data read
' from the challan sheet. Any exception is reported in a message box, and the cursor is restored
' on every exit path.
Imports AldeTix.GalreRen_TDS
Imports AldeTix.ConsoleApp1
Imports AldeTix.LicenseCodeGenerator
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Net.Mail
Imports System.Xml.Xsl
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports CrystalDecisions.Web
Imports ICSharpCode.SharpZipLib.Zip

Imports Microsoft.Web.WebView2
Imports Microsoft.Web.WebView2.Core
Imports System.Windows.Forms
Imports Newtonsoft.Json
Imports TPITTDSTools
Imports System.Threading.Channels
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium
Imports HtmlAgilityPack
Imports OpenQA.Selenium.PhantomJS
Imports System.Web
Imports System.Net.Http
Imports MySqlX.XDevAPI.Relational
Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    Private Async Sub DownloadCISFileV2()
        Me.Cursor = Cursors.WaitCursor
        Try

            If GalreRen_TDS.TaxProToolEnabled = 1 Then
                Dim objRespWithRefID As New TxnRespWithReferenceID
                ' The token is kept in the form-level ITAToken, so it stays set after this method
                ' returns.
                objRespWithRefID = Await GalreRen_TDS.GetTPToken(frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lnAssesseeNo)
                ITAToken = objRespWithRefID.AT
                ' The cursor is reset before any dialog opens, so the user does not see a wait
                ' cursor while choosing a file.
                Me.Cursor = Cursors.Default
                If String.IsNullOrEmpty(ITAToken) = False Then
                    ' The status file covers 1 April of the form's FY through today, and the TAN is
                    ' passed both as login ID and as the deductor whose challans are fetched.
                    Dim objRes As TxnResp = Await GalreRen_TDS.GalreRenUtility.DownloadCSI(frmAssesseeIndex.txtTAN.Text, ITAToken, frmAssesseeIndex.txtTAN.Text, Strings.Left(lblFY.Text, 4) & "-04-01", Today.ToString("yyyy-MM-dd"))
                    If objRes.IsSuccess Then
                        Dim objSavefile As New SaveFileDialog
                        objSavefile.Filter = "Challan Files|*.csi|All Files|*.*"
                        objSavefile.FileName = frmAssesseeIndex.txtTAN.Text & Today.ToString("ddMMyy") & ".csi"
                        If objSavefile.ShowDialog() = DialogResult.OK Then
                            ' On success TxnOutcome holds the file text. On failure it holds the
                            ' error text that is shown instead. Saving over an existing file
                            ' replaces it.
                            File.WriteAllText(objSavefile.FileName, objRes.TxnOutcome)
                            ShowMessage("Challan FIle Saved Successfully")
                        End If
                    Else
                        ShowMessage(objRes.TxnOutcome)
                    End If
                Else
                    Dim objClsITD As New clsITD
                    Dim arrData() As String
                    Dim arrHeadings() As String
                    arrData = objClsITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp")
                    ' Both names refer to the same array, because arrays are reference types.
                    arrHeadings = arrData
                    objClsITD.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrHeadings)
                End If
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
