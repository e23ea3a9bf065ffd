' Lets the user pick an XML file and hands its path to ImportFromXML, reporting any error in a
' message box rather than throwing.
Imports System.IO
Imports System.Xml
Imports Newtonsoft.Json
Imports System.ServiceModel

Partial Public Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    Private Sub btnImportXML_Click(sender As Object, e As EventArgs) Handles btnImportXML.Click
        On Error GoTo Err_Handler

        Dim dialog As New OpenFileDialog
        dialog.DefaultExt = ".xml"
        dialog.Filter = "XML File (*.xml)|*.xml"

        ' Cancelling exits before any import.
        If dialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ImportFromXML(dialog.FileName)

Exit_Err_Handler:
        Exit Sub
Err_Handler:
        ' Errors raised inside ImportFromXML also end up here.
        MsgBox("Error at frmForm15CBNew : btnImportXML_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Handler
    End Sub

End Class
