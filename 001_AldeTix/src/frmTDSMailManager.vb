<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSMailManager
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grpMailReg As System.Windows.Forms.GroupBox
    Friend WithEvents sprMailRegister As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprMailRegister_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cboFY As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpMailDetail As System.Windows.Forms.GroupBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblAttachmentName As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents richtxtMailBody As System.Windows.Forms.RichTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Both flags start as False each time a new form instance is created.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnChange As Boolean
    ''' <summary>
    ''' dtList is created together with the form, so it starts empty rather than Nothing. Being
    ''' Public, it can be filled or replaced from outside the form.
    ''' </summary>
    Public dtList As New DataTable
    Public blnShowTransaction As Boolean

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, because every WithEvents
    ''' field below is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer created no non-control components.
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the form still releases its window handle and child
            ' controls even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
