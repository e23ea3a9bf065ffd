' Windows Forms form declaring only state: a DataTable plus Boolean flags and Long counters, none
' used in code here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes this a Private field.
    ''' </summary>
    Dim dtCode As DataTable
    Private blnMarginChange As Boolean

    ''' <summary>
    ''' Public, so callers outside the form can set it.
    ''' </summary>
    Public intTotalCorrectedRecord As Long

    Private lnTransactionDetailRecordNo As Long

    Private blnForm61AChanged As Boolean

    Private blnForm61ATransactionChange As Boolean

    Private intPrevTransStartFrom As Long

    Private lnLineNumber As Long

    Private bln61ANilReturn As Boolean

    Private lnTransactionNo As Long

    Private blnLoadingTransaction As Boolean

    Private blnFormLoad As Boolean

End Class
