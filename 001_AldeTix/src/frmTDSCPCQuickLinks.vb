' Declares the controls and form-level state of a Windows Forms window built from link labels, a
' group box, a file-open dialog and a background worker, together with login, quarter and
' form-type values that its methods share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lnkTrackOLTASChallanCorrection As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRequestChallanCorrection As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDetailsOfUnconsumedChallans As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblemSigner As System.Windows.Forms.LinkLabel
    Friend WithEvents bgWorkernewregistraionchrome As System.ComponentModel.BackgroundWorker
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lnkTBR As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTBR1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRunJavaSetting As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel9 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Without initializers these fields start as False, 0 or Nothing.
    ''' </summary>
    Dim blnTANRegistration, blnRevised, blnManual As Boolean
    Dim i As Integer
    Dim strQuarter, strFormtype, strFY As String
    ''' <summary>
    ''' This stays Nothing until assigned, so it must be checked before any call on it.
    ''' </summary>
    Dim driver As DriverForAutomation

    Dim strLoginID, strLoginPassword As String
    Dim blnStop As Boolean
End Class
