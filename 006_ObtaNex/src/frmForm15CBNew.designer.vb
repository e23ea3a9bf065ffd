Partial Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Shared Mreader As System.Xml.XmlValidatingReader = Nothing
    Private Shared Mtreader As System.Xml.XmlTextReader = Nothing
    Private Shared ErrorFileName As String = Application.StartupPath + "\ValidationError.txt"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
