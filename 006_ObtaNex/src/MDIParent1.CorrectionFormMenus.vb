' Menu handlers on the MDI parent open correction screens and other TDS screens as child windows,
' and most of them sit behind a per-module permission. A gated handler calls GetModulePermission
' with a module key only when blnEnablePasswordSecurity is on and strAccessLevel is not "Admin".
' It refuses on "No" or an empty value, opens the screen with chosen controls disabled on "Read
' Only", and opens it fully for any other value. Most screens are reused default instances, while
' the 15CA screen gets a new instance on each click. Every screen except Form 30 and the TDS rate
' chart gets lnAssesseeNo written to its lblAssesseeNo label before Show.
#Region "Option Statements"

Option Strict Off
Option Explicit On 

#End Region

Imports System.Security.Cryptography
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports Newtonsoft.Json
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Imports RestSharp
Imports Newtonsoft.Json.Linq

Imports System.Threading.Thread
Imports System.Net.WebRequestMethods
Imports File = System.IO.File
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium
Imports System.IO.Compression

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form


   
    ''' <summary>
    ''' Opens the PAN correction screen under the "PAN Form" permission key. A read-only user gets
    ''' the window with seven action buttons switched off, including the AI fill and online form
    ''' buttons that the other screens here do not have.
    ''' </summary>
    Private Sub PANCorrectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PANCorrectionToolStripMenuItem.Click
        ' Touching the default instance here creates it if needed and parents it to this window
        ' before any check. So this runs even for a user who is then refused; in that case the
        ' form is just never shown.
        frmPANCorrectionForm.MdiParent = Me
        ' Permission checks apply only when password security is on and the user is not Admin;
        ' otherwise the Else branch opens the form with full access.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The returned string is matched exactly and, under the default Option Compare Binary,
            ' case-sensitively, so a value like "read only" falls through to Case Else and opens
            ' the form in full.
            strModulePermission = GetModulePermission("PAN Form")
            Select Case strModulePermission
                ' An empty permission string is treated the same as an explicit "No" and blocks
                ' access.
                Case "No", ""
                    MsgBox("You don't have permission for PAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    ' Exit Sub skips Show, so a refused user sees only the message and no window
                    ' appears, even though the instance was already parented above.
                    Exit Sub
                Case "Read Only"
                    ' The assessee number is set before Show, so the form's Load handler can read
                    ' it on first display.
                    frmPANCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmPANCorrectionForm.Show()
                    ' BringToFront matters when the default instance is already open behind other
                    ' child windows. Show on a visible form does not run Load again, so this call
                    ' is what raises it.
                    frmPANCorrectionForm.BringToFront()
                    ' These buttons are disabled after Show, so they override anything the form's
                    ' Load handler sets on them.
                    frmPANCorrectionForm.btnDeleteForm.Enabled = False
                    frmPANCorrectionForm.btnFillFromAI.Enabled = False
                    frmPANCorrectionForm.btnNew.Enabled = False
                    frmPANCorrectionForm.btnOnlineForm.Enabled = False
                    frmPANCorrectionForm.btnPreview.Enabled = False
                    frmPANCorrectionForm.btnPrint.Enabled = False
                    frmPANCorrectionForm.btnSave.Enabled = False
                ' "Yes", Case Else and the outer Else all run the same three steps. A change to
                ' how full access opens the screen has to be made in all three places.
                Case "Yes"
                    frmPANCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmPANCorrectionForm.Show()
                    frmPANCorrectionForm.BringToFront()
                ' Any permission value other than "No", empty or "Read Only" opens the form with
                ' full access, the same as "Yes".
                Case Else
                    frmPANCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmPANCorrectionForm.Show()
                    frmPANCorrectionForm.BringToFront()

            End Select
        Else
            frmPANCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
            frmPANCorrectionForm.Show()
            ' This path is taken by Admin users and whenever password security is off, and it
            ' matches the "Yes" branch.
            frmPANCorrectionForm.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Form 30 is governed by the "Other Form" permission, which it shares with Forms 35, 64A and
    ''' 64B.
    ''' </summary>
    Private Sub Form30ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form30ToolStripMenuItem.Click
        ' Form 30, like the TDS rate chart, is never given the assessee number in any branch, so
        ' its label keeps whatever the form itself sets.
        frmForm30.MdiParent = Me
        ' Example: with security on and strAccessLevel equal to "Admin", the condition is False
        ' and the Else branch opens Form 30 without calling GetModulePermission. With security
        ' off, the access level is never consulted.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm30.Show()
                    frmForm30.BringToFront()
                    ' For Form 30, read-only access disables only Preview and Print.
                    frmForm30.btnPreview.Enabled = False
                    frmForm30.btnPrint.Enabled = False
                Case "Yes"
                    frmForm30.Show()
                    frmForm30.BringToFront()
                ' Example: a stored permission of "Full" matches none of the earlier cases and
                ' lands here, so Form 30 opens with Preview and Print still enabled.
                Case Else
                    frmForm30.Show()
                    frmForm30.BringToFront()

            End Select
        Else
            frmForm30.Show()
            frmForm30.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Form 15CA is governed by the "Other TDS Form" permission, which it shares with Form 15CB.
    ''' </summary>
    Private Sub Form15CAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form15CAToolStripMenuItem.Click
        ' No MdiParent is set before the check because there is no shared instance to prepare.
        ' Each branch that opens a window creates its own instance and parents it.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    ' Each click creates a new 15CA window, so several can be open at once. The
                    ' other menu items reuse the form's default instance.
                    Dim f As New frmForm15CA
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
                    ' These disables touch only the instance f made in this call. A 15CA window
                    ' opened earlier with full access keeps its buttons, and a later full-access
                    ' click gets a fresh window with everything enabled.
                    f.btnDeleteForm.Enabled = False
                    f.btnImportXMLFile.Enabled = False
                    f.btnNew.Enabled = False
                    f.btnPreview.Enabled = False
                    f.btnPrint.Enabled = False
                    f.btnSave.Enabled = False
                Case "Yes"
                    Dim f As New frmForm15CA
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()
                Case Else
                    Dim f As New frmForm15CA
                    f.MdiParent = Me
                    f.lblAssesseeNo.Text = lnAssesseeNo
                    f.Show()
                    f.BringToFront()

            End Select
        Else
            ' The Admin or security-off path builds the same new instance as "Yes", with nothing
            ' disabled.
            Dim f As New frmForm15CA
            f.MdiParent = Me
            f.lblAssesseeNo.Text = lnAssesseeNo
            f.Show()
            f.BringToFront()

        End If
    End Sub

    ''' <summary>
    ''' The TAN correction screen is gated by "TAN Form". Its read-only set has five buttons, and
    ''' its delete button is btnDelete rather than btnDeleteForm as on the PAN, 15CA and 15CB
    ''' screens.
    ''' </summary>
    Private Sub TANCorrectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TANCorrectionToolStripMenuItem.Click
        frmTANDataCorrectionForm.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("TAN Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for TAN Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmTANDataCorrectionForm.Show()
                    frmTANDataCorrectionForm.BringToFront()
                    frmTANDataCorrectionForm.btnDelete.Enabled = False
                    frmTANDataCorrectionForm.btnNew.Enabled = False
                    frmTANDataCorrectionForm.btnPreview.Enabled = False
                    frmTANDataCorrectionForm.btnPrint.Enabled = False
                    frmTANDataCorrectionForm.btnSave.Enabled = False
                Case "Yes"
                    frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmTANDataCorrectionForm.Show()
                    frmTANDataCorrectionForm.BringToFront()
                Case Else
                    frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
                    frmTANDataCorrectionForm.Show()
                    frmTANDataCorrectionForm.BringToFront()

            End Select
        Else
            frmTANDataCorrectionForm.lblAssesseeNo.Text = lnAssesseeNo
            frmTANDataCorrectionForm.Show()
            frmTANDataCorrectionForm.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' The challan register opens with no permission check, whatever the security setting.
    ''' </summary>
    Private Sub ChallanRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanRegisterToolStripMenuItem.Click
        frmChallan.MdiParent = Me
        frmChallan.lblAssesseeNo.Text = lnAssesseeNo
        frmChallan.Show()
        frmChallan.BringToFront()
    End Sub

    ''' <summary>
    ''' Form 35 shares "Other Form" with Forms 30, 64A and 64B. Unlike Form 30, its read-only branch
    ''' also disables Save, and every branch passes the assessee number.
    ''' </summary>
    Private Sub Form35ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form35ToolStripMenuItem.Click
        frmForm35.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm35.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35.Show()
                    frmForm35.BringToFront()
                    frmForm35.btnPreview.Enabled = False
                    frmForm35.btnPrint.Enabled = False
                    frmForm35.btnSave.Enabled = False
                Case "Yes"
                    frmForm35.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35.Show()
                    frmForm35.BringToFront()
                Case Else
                    frmForm35.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm35.Show()
                    frmForm35.BringToFront()

            End Select
        Else
            frmForm35.lblAssesseeNo.Text = lnAssesseeNo
            frmForm35.Show()
            frmForm35.BringToFront()

        End If
    End Sub

    ''' <summary>
    ''' The Form 12BA bulk screen locks two grid sheets in read-only mode, as well as disabling five
    ''' buttons.
    ''' </summary>
    Private Sub Form12BAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form12BAToolStripMenuItem.Click
        frmForm12BABulk.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' Form 12BA is governed by the "Salary Related Form" permission.
            strModulePermission = GetModulePermission("Salary Related Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Salary Related Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm12BABulk.Show()
                    frmForm12BABulk.BringToFront()
                    frmForm12BABulk.btnDetailsSave.Enabled = False
                    frmForm12BABulk.btnFillForm.Enabled = False
                    frmForm12BABulk.btnFillFromComputation.Enabled = False
                    frmForm12BABulk.btnPreview.Enabled = False
                    frmForm12BABulk.btnSave.Enabled = False
                    ' Both grids are made read-only so cells cannot be edited, in addition to the
                    ' disabled buttons.
                    frmForm12BABulk.sprDetailsOfPerquisites_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    frmForm12BABulk.sprPerquisitesMaster_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' From here to the end of the procedure, runtime errors are ignored, so a
                    ' failure while removing the context menu does not surface to the user.
                    On Error Resume Next
                    ' Only the master grid loses its context menu. The perquisite details grid
                    ' becomes read-only but keeps whatever context menu the form gave it.
                    frmForm12BABulk.sprPerquisitesMaster.ContextMenu = Nothing
                Case "Yes"
                    frmForm12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm12BABulk.Show()
                    frmForm12BABulk.BringToFront()
                ' On Error Resume Next sits inside the Read Only case, so it is never executed on
                ' the "Yes", Case Else or Else paths. Errors there are raised as normal.
                Case Else
                    frmForm12BABulk.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm12BABulk.Show()
                    frmForm12BABulk.BringToFront()

            End Select
        Else
            frmForm12BABulk.lblAssesseeNo.Text = lnAssesseeNo
            frmForm12BABulk.Show()
            frmForm12BABulk.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Form 15CB shares "Other TDS Form" with 15CA but reuses its default instance. A second click
    ''' raises the existing 15CB window instead of opening another.
    ''' </summary>
    Private Sub Form15CBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form15CBToolStripMenuItem.Click
        frmForm15CB.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other TDS Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other TDS Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm15CB.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CB.Show()
                    frmForm15CB.BringToFront()
                    frmForm15CB.btnDeleteForm.Enabled = False
                    frmForm15CB.btnNew.Enabled = False
                    frmForm15CB.btnPreview.Enabled = False
                    frmForm15CB.btnPrint.Enabled = False
                    frmForm15CB.btnSave.Enabled = False
                Case "Yes"
                    frmForm15CB.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CB.Show()
                    frmForm15CB.BringToFront()
                Case Else
                    frmForm15CB.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm15CB.Show()
                    frmForm15CB.BringToFront()

            End Select
        Else
            frmForm15CB.lblAssesseeNo.Text = lnAssesseeNo
            frmForm15CB.Show()
            frmForm15CB.BringToFront()

        End If
    End Sub

    ''' <summary>
    ''' The TDS rate chart opens with no permission check and is not given the assessee number.
    ''' </summary>
    Private Sub TDSRateChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDSRateChartToolStripMenuItem.Click
        frmTDSChart.MdiParent = Me
        frmTDSChart.Show()
        frmTDSChart.BringToFront()
    End Sub

    ''' <summary>
    ''' Form 64A is gated by "Other Form". A user whose setting for that key is "Read Only" is
    ''' restricted here as on Forms 30, 35 and 64B, though each of those screens disables a
    ''' different set of controls.
    ''' </summary>
    Private Sub Form64AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form64AToolStripMenuItem.Click
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm64A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64A.Show()
                    frmForm64A.BringToFront()
                    frmForm64A.btnPreview.Enabled = False
                    frmForm64A.btnPrint.Enabled = False
                    frmForm64A.btnSave.Enabled = False
                    ' The holder grid is made read-only so rows cannot be edited directly, in
                    ' addition to the disabled Save button.
                    frmForm64A.sprHolder_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Errors from removing the grid's context menu are ignored rather than raised.
                    On Error Resume Next
                    ' The context menu is cleared after the sheet is locked. If this step raised
                    ' an error, On Error Resume Next would let the handler finish with the grid
                    ' still read-only.
                    frmForm64A.sprHolder.ContextMenu = Nothing
                Case "Yes"
                    frmForm64A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64A.Show()
                    frmForm64A.BringToFront()
                Case Else
                    frmForm64A.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64A.Show()
                    frmForm64A.BringToFront()

            End Select
        Else
            frmForm64A.lblAssesseeNo.Text = lnAssesseeNo
            frmForm64A.Show()
            frmForm64A.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Form 64B's handler matches Form 64A's control for control: three buttons, the sprHolder
    ''' sheet and its context menu. Keep the two read-only lists in step when either form's controls
    ''' change.
    ''' </summary>
    Private Sub Form64BToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Form64BToolStripMenu.Click
        frmForm64B.MdiParent = Me
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("Other Form")
            Select Case strModulePermission
                Case "No", ""
                    MsgBox("You don't have permission for Other Form. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
                    Exit Sub
                Case "Read Only"
                    frmForm64B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64B.Show()
                    frmForm64B.BringToFront()
                    frmForm64B.btnPreview.Enabled = False
                    frmForm64B.btnPrint.Enabled = False
                    frmForm64B.btnSave.Enabled = False
                    ' The holder grid is made read-only so rows cannot be edited directly, in
                    ' addition to the disabled Save button.
                    frmForm64B.sprHolder_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                    ' Errors from removing the grid's context menu are ignored rather than raised.
                    On Error Resume Next
                    ' Like Form 64A, this is the last statement of the read-only branch, so the
                    ' error suppression above covers only this assignment before the procedure
                    ' ends.
                    frmForm64B.sprHolder.ContextMenu = Nothing
                Case "Yes"
                    frmForm64B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64B.Show()
                    frmForm64B.BringToFront()
                Case Else
                    frmForm64B.lblAssesseeNo.Text = lnAssesseeNo
                    frmForm64B.Show()
                    frmForm64B.BringToFront()

            End Select
        Else
            frmForm64B.lblAssesseeNo.Text = lnAssesseeNo
            frmForm64B.Show()
            frmForm64B.BringToFront()
        End If

    End Sub


End Class
