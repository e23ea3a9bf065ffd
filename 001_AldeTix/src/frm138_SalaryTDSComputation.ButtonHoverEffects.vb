' Handles the button behaviour of the salary TDS computation form: a function-key button that
' opens the annual salary detail form, hover highlighting for the form's buttons, a print preview
' of the transaction grid, and a menu item that forwards to the e-payment handler. The annual form
' gets its values through its labels, copied from this form's quarter, return type, year and
' deductor fields before it is shown, so those fields must already hold values. Every hover pair
' reads both of its images from the single btnImage control on frmAssesseeIndex, so changing that
' control's Image or BackgroundImage restyles all of these buttons at once. Runtime errors in the
' F12 path are caught by an On Error handler that reports the error and leaves the method.
Imports RestSharp
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Drawing.Icon
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Web
Imports Common
Imports System.Math
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Mouse Hover / LeaveEvent"

    ''' <summary>
    ''' Opens the annual salary detail form as a child of the same MDI parent, but only when the
    ''' selected quarter is Q4. For any other quarter it shows an informational message and opens
    ''' nothing.
    ''' </summary>
    Private Sub btnF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF12.Click
        '*********To Open Detailed of F.Y 2018-19 O and i.e Dashboard option is introduced by NSDL for Quarter-4 of F.Y 2018-19 ONLY ***********'
        On Error GoTo ErrPart

        ' The test is an exact, case-sensitive match on the combo box text, so "q4" or "Q4 " with
        ' a trailing space falls into the Else branch.
        If cboQuarter.Text = "Q4" Then
            ' Copying this form's MdiParent places the new form inside the same container window.
            ' If this form is not itself an MDI child, the value copied is Nothing.
            frmAnnualSalaryComputationFY1819New.MdiParent = Me.MdiParent
            ' The labels are filled before Show so the annual form already holds the return type,
            ' assessee number, year and deductor name when it appears. lnAssesseeNo is turned into
            ' text with ToString because a label holds only strings.
            frmAnnualSalaryComputationFY1819New.lblReturnType.Text = cboReturnType.Text
            frmAnnualSalaryComputationFY1819New.lblAssesseeNo.Text = lnAssesseeNo.ToString
            frmAnnualSalaryComputationFY1819New.lblFY.Text = lblFY.Text
            frmAnnualSalaryComputationFY1819New.lblDeductorName.Text = strAssesseeName
            ' BringToFront raises the form above the other child windows, including when it was
            ' already open behind them.
            frmAnnualSalaryComputationFY1819New.Show()
            frmAnnualSalaryComputationFY1819New.BringToFront()
        Else
            ' The message tells the user which quarter to pick instead of silently ignoring the
            ' key.
            MsgBox("Annual Salary Details is only applicable in Quarter-4. Please select Quarter-4", vbInformation)
        End If
' Normal completion lands here, and Exit Sub keeps control from falling through into the error
' handler below.
ExitPart:
        Exit Sub
' Any runtime error in the method jumps here. The message names the form and the handler and
' appends Err.Description. Resume ExitPart then clears the error state and leaves the method.
ErrPart:     MsgBox("Error at frmSalaryTDSComputation : btnF12_Click " & vbCrLf & Err.Description, vbInformation)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Hover and leave handlers come in pairs. MouseHover sets the button background to the Image
    ''' of frmAssesseeIndex.btnImage, and MouseLeave puts back that control's BackgroundImage, so
    ''' every button shares one highlight look.
    ''' </summary>
    Private Sub btnCancelDeductor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Restores the normal look. Without the leave handler, the button would keep the highlight
    ''' image after the pointer left it.
    ''' </summary>
    Private Sub btnCancelDeductor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' MouseHover fires only after the pointer has rested on the control for the system hover time,
    ''' while MouseLeave fires as soon as it exits. The highlight therefore appears after a short
    ''' delay, but it clears at once.
    ''' </summary>
    Private Sub btnDownloadChallan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDownloadChallan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF10_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF11_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' F12 has its own hover pair like the other buttons, and its click handler above does not
    ''' depend on these image swaps.
    ''' </summary>
    Private Sub btnF12_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' A button added to the form needs its own pair written the same way. Any button without a
    ''' pair keeps its default background.
    ''' </summary>
    Private Sub btnImportTextFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOkDeductor_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOkDeductor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyChallan_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

#End Region
    ''' <summary>
    ''' Prints the sprTransDetails grid through TaxPro_TDS.PrintSpreadSheet. The title is built from
    ''' the deductor name, year, quarter and return type. For example, deductor "ABC", year label
    ''' "X", quarter "Q2" and type "Regular" give "TDS Transaction - Deductor : ABC - F.Y. X -
    ''' Quarter : Q2 - Regular".
    ''' </summary>
    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The title uses the current control values, so changing the quarter or return type before
        ' printing changes the heading. The last argument is a fixed string passed with each
        ' print.
        TaxPro_TDS.PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " + lblDeductorName.Text + " - F.Y. " + lblFY.Text + " - Quarter : " + cboQuarter.Text + " - " + cboReturnType.Text, "TaxPro e-TDS")


    End Sub

    ''' <summary>
    ''' Passes the same sender and event arguments to
    ''' EPaymentToIncomeTaxPortalToolStripMenuItem_Click, so the e-payment logic stays in one place.
    ''' This method has no Handles clause, so it runs only when attached with AddHandler or called
    ''' directly.
    ''' </summary>
    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender, e)
    End Sub


End Class
