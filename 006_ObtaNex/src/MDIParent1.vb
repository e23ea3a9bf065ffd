' Declares fields of a Windows Forms form: a designer component container, menu items bound with
' WithEvents, a public Boolean flag, and a stored size with per-control font sizes and bounds.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, Handles clauses can attach methods to these items' events, and assigning a
    ''' new item to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Form60ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form64AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Form64BToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LetterOfAuthorityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileTransferApplicationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VakalatnamaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SFTReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSFTInt_Div As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSFTLogin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSFTAIRReturnFY201617 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSFTAIRReturnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents challan26QD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsumedAndBalanceChallanReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Public, so other code can read or set it; it starts as False.
    ''' </summary>
    Public blnMDILoaded As Boolean
    Private originalSize As Size
    ''' <summary>
    ''' Each control maps to one Single font size, and Dictionary.Add throws if the same control is
    ''' added twice.
    ''' </summary>
    Private originalFonts As Dictionary(Of Control, Single)

    ''' <summary>
    ''' Rectangle is a value type, so stored bounds do not follow later moves of the control.
    ''' </summary>
    Private originalControlBounds As Dictionary(Of Control, Rectangle)

End Class
