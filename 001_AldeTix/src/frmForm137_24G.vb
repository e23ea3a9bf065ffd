' Holds per-instance state for the designer-generated form: private path strings, a Long line
' counter, two private Boolean flags, and three public fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim strInFilePath As String
    Dim strErrorDirPath As String
    Dim strOutFilePath As String
    Dim strOutDirPath As String
    Dim str27APath As String
    Dim strErrorHTMLFileName As String
    Dim lnLineNumber As Long
    Dim blnFormLoad As Boolean
    Dim blnFormChange As Boolean
    ''' <summary>
    ''' Unlike the Dim fields above, which are Private, these are Public so other code can set them;
    ''' they start as False and zero.
    ''' </summary>
    Public blnDirectLoad As Boolean
    Public blnImportFile As Boolean
    Public lnDDORecordNo As Long
End Class
