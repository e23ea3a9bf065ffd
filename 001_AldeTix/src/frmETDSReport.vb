Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Until a value is assigned, every field above holds Nothing. Code that reads or writes the
    ''' controls must run after InitializeComponent, or it will hit a null reference.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1

        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
