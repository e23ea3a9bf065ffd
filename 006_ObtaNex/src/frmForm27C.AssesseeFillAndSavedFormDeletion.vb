' Fills the seller section of Form 27C from the controls on frmAssesseeIndex, loads a saved
' certificate picked in cbo27CSaved, deletes the selected certificate from TDS_Form27C, and swaps
' button images on hover. Loading and deleting both use the ID held in lblID. The combo selection
' writes that ID before LoadForm27C runs, and the delete reads it back, so a delete acts on the
' record last selected. Each handler traps errors with On Error and reports them in a message box
' that names the handler.
Imports System.Data.OleDb
Imports System.String
Imports Syncfusion.Pdf
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class frmForm27C
    Inherits System.Windows.Forms.Form

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        On Error GoTo Err_Handler
        'Fill data from frmAssesseeIndex
        txtSellerName.Text = strAssesseeName
        txtSellerPAN.Text = frmAssesseeIndex.txtPAN.Text
        txtSellerTAN.Text = frmAssesseeIndex.txtTAN.Text
        ' The address is built from parts in a fixed order: office, flat, premises, road, area,
        ' city, district, state, PIN. A part is added only if it is non-empty, and ", " goes in
        ' only when text already precedes it. For example, empty office, flat "12" and road "MG
        ' Road" give "12, MG Road" with no leading comma.
        Dim strAddress As String = ""
        strAddress = frmAssesseeIndex.txtOfficeName.Text
        If strAddress = "" Then
            If frmAssesseeIndex.txtFlat.Text <> "" Then strAddress = frmAssesseeIndex.txtFlat.Text
        Else
            If frmAssesseeIndex.txtFlat.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtFlat.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.txtPremises.Text <> "" Then strAddress = frmAssesseeIndex.txtPremises.Text
        Else
            If frmAssesseeIndex.txtPremises.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.txtRoad.Text <> "" Then strAddress = frmAssesseeIndex.txtRoad.Text
        Else
            If frmAssesseeIndex.txtRoad.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.txtArea.Text <> "" Then strAddress = frmAssesseeIndex.txtArea.Text
        Else
            If frmAssesseeIndex.txtArea.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.txtCity.Text <> "" Then strAddress = frmAssesseeIndex.txtCity.Text
        Else
            If frmAssesseeIndex.txtCity.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtCity.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.txtDistrict.Text <> "" Then strAddress = frmAssesseeIndex.txtDistrict.Text
        Else
            If frmAssesseeIndex.txtDistrict.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.txtDistrict.Text
            End If
        End If
        If strAddress = "" Then
            If frmAssesseeIndex.cboState.Text <> "" Then strAddress = frmAssesseeIndex.cboState.Text
        Else
            If frmAssesseeIndex.cboState.Text <> "" Then
                strAddress = strAddress & ", " & frmAssesseeIndex.cboState.Text
            End If
        End If
        ' PIN gets the ", Pin :" prefix only when other parts precede it. If PIN is the only part,
        ' it appears alone with no label.
        If strAddress = "" Then
            If frmAssesseeIndex.mskPIN.Text <> "" Then strAddress = frmAssesseeIndex.mskPIN.Text
        Else
            If frmAssesseeIndex.mskPIN.Text <> "" Then
                strAddress = strAddress & ", Pin :" & frmAssesseeIndex.mskPIN.Text
            End If
        End If

        ' Maps the assessee status to a numbered category string. Any status not listed, including
        ' an empty one, falls to "6-Others".
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                txtStatus1.Text = "5-Individual"
            Case "HUF"
                txtStatus1.Text = "4-HUF"
            Case "Firm", "Professional Firm", "Unregistered Firm", "Limited Liability Firm"
                txtStatus1.Text = "2-Firm"
            Case "AOP", "BOI"
                txtStatus1.Text = "3-AOP/BOI"
            Case "Public Company", "Private Company", "Foreign Company"
                txtStatus1.Text = "1-Company"
            Case Else
                txtStatus1.Text = "6-Others"
        End Select

        txtSellerAdd.Text = strAddress
        txtEmail1.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD1.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephone1.Text = frmAssesseeIndex.txtPhone1.Text
        txtMob1.Text = frmAssesseeIndex.txtMobile1.Text
        ' Place is taken from the city field, not from the composed address.
        txtPlace1.Text = frmAssesseeIndex.txtCity.Text

Exit_Handler:
        Exit Sub
Err_Handler:
        ' Resume Exit_Handler clears the error and leaves, so the fields filled before the failure
        ' keep their new values.
        MsgBox("Error at frmForm27C : btnFillFromAssesseeIndex " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub cbo27CSaved_Click(sender As Object, e As EventArgs) Handles cbo27CSaved.Click
    End Sub

    Private Sub cbo27CSaved_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo27CSaved.SelectedIndexChanged
        On Error GoTo Err_Handler

        ' Guards run before any load: no selection, a display text of "System.Data.DataRowView"
        ' (seen while a bound item has no display member), or a set blnLoadList flag all return
        ' without touching lblID.
        If cbo27CSaved.SelectedIndex = -1 Then Exit Sub
        If cbo27CSaved.Text = "System.Data.DataRowView" Then Exit Sub
        If blnLoadList = True Then Exit Sub
        If cbo27CSaved.Text <> "" Then
            ' Column 0 of the selected item becomes the record ID in lblID, which LoadForm27C is
            ' called after and btnDeleteForm_Click later reads.
            lblID.Text = cbo27CSaved.Items(cbo27CSaved.SelectedIndex)(0).ToString
            Call LoadForm27C()
        End If

Err_Handler:
        If Err.Number <> 0 Then MsgBox("Error at frmForm27C : cbo27CSaved_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub btnDeleteForm_Click(sender As Object, e As EventArgs) Handles btnDeleteForm.Click
        On Error GoTo Err_Handler
        Dim strSql As String = ""
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' CLng makes the ID numeric. An empty or non-numeric lblID raises an error here,
            ' before RunSql, so nothing is deleted and the handler reports it.
            strSql = "Delete From TDS_Form27C Where ID=" & CLng(lblID.Text)
            RunSql(strSql)
            MsgBox("Form Deleted Successfully")
            ' FillCombo is called only after a confirmed delete. Choosing No skips the SQL, the
            ' message and this call.
            Call FillCombo()
        End If

Err_Handler:
        ' As in the selection handler, the success path reaches this label too and is kept silent
        ' by the Err.Number test.
        If Err.Number <> 0 Then MsgBox("Error at frmForm27C : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub
    Private Sub btnDeleteForm_MouseHover(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseHover
        ' Hover shows btnImage's Image and leave restores btnImage's BackgroundImage. The same
        ' pair is used for all three buttons in this file.
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnDeleteForm_MouseLeave(sender As Object, e As EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnFillFromAssesseeIndex_MouseHover(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.MouseHover
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnFillFromAssesseeIndex_MouseLeave(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.MouseLeave
        btnFillFromAssesseeIndex.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnNew_MouseLeave(sender As Object, e As EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
