' Declares part of a Windows form: its designer-created controls, two boolean flags, and the
' zero-based column indexes for its shares and securities grids.
Imports FarPoint.Win.Spread
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.xml
Imports System.Windows.Forms.ScrollBar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteForm As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtNameOfAssessee As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Both flags start as False, the default for Boolean fields.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean
    ' Grid columns of the shares and securities sheets, as the load and print code fills them.
    Private Enum SprShaCols
        ShareNumber = 0
        ShareClass = 1
        ShareFaceValue = 2
        ShareDistinctiveNo = 3
        ShareDatedAcquired = 4
        ''' <summary>
        ''' Comes after the five share columns at indexes 0 through 4.
        ''' </summary>
        RowID = 5
    End Enum
    ''' <summary>
    ''' Securities grid columns follow the same pattern as the shares grid, so RowID is index 5 in
    ''' both.
    ''' </summary>
    Private Enum SprSecurCols
        SecuritiesDescAndAddress = 0
        SecuritiesNo = 1
        SecuritiesDate = 2
        SecuritiesAmount = 3
        SecuritiesDateOfDecl = 4
        RowID = 5
    End Enum
End Class
