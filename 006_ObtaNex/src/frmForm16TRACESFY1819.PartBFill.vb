' Fills Part B for each certificate in the list by selecting each entry in turn and importing from
' the computation or the standard source, depending on the checkbox, then restores the original
' selection.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Imports System.ServiceModel

Imports TaxProRestService


Partial Public Class frmForm16TRACESFY1819
    Inherits System.Windows.Forms.Form


    Private Sub btnFillPartBAll_Click(sender As Object, e As EventArgs) Handles btnFillPartBAll.Click

        On Error GoTo ErrItem

        Dim cnt As Long

        Dim LevelIndex As Integer = cboCertificateList.SelectedIndex

        For cnt = 0 To cboCertificateList.Items.Count - 1

            ' The PAN and certificate number passed below are read from the text boxes after each
            ' selection change, not from the list item itself.
            cboCertificateList.SelectedIndex = cnt

            If chkFillFromComputation.Checked Then
                Call Import16PARTBNewComputation(txtEmployeePAN.Text, txtCertificateNo.Text)
            Else
                Call Import16PARTBNew(txtEmployeePAN.Text, txtCertificateNo.Text)
            End If

        Next cnt

        MsgBox("Part B Filled Successfully for all Employee having VALID PAN")

        cboCertificateList.SelectedIndex = LevelIndex
        ' Setting SelectedIndex to its current value raises no change event, so the handler is
        ' called directly to refresh the restored entry.
        cboCertificateList_SelectedIndexChanged(sender, e)

ExitItem:
        Exit Sub

' Any error ends the loop, so later certificates stay unfilled and the original selection is not
' restored.
ErrItem:
        MsgBox("Error at frmForm16TRACESFY1819 : btnFillPartBAll_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitItem
    End Sub
End Class
