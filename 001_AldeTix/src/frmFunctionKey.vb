' Written from its callers (no part holds it): the help window the return forms open, listing what
' their function-key buttons (F1 to F12) do.
Public Class frmFunctionKey
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstKeys As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New()
        Me.Controls.Add(lstKeys)
        Me.ClientSize = New Size(420, 300)
        Me.Text = "Function Keys"
    End Sub

    Private Sub frmFunctionKey_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstKeys.Items.Clear()
        Dim owner As Form = If(Me.MdiParent IsNot Nothing, Me.MdiParent.ActiveMdiChild, Nothing)
        If owner Is Nothing OrElse owner Is Me Then Exit Sub
        For i As Integer = 1 To 12
            Dim found() As Control = owner.Controls.Find("btnF" & i, True)
            If found.Length > 0 Then lstKeys.Items.Add("F" & i & " : " & found(0).Text)
        Next
    End Sub
End Class
