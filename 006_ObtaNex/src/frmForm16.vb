' Declares part of the Windows Forms class frmForm16: its designer component container, plus
' form-level fields for certificate and receipt values, three Boolean flags and a Long counter.
Imports mshtml
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports WebDriver
Imports FarPoint.Win.Spread.CellType
Imports HtmlAgilityPack
Imports CrystalDecisions.CrystalReports.Engine
Imports ObtaNex.clsFVU
Imports CrystalDecisions.Shared
Imports System.Math
Imports Newtonsoft.Json
Imports ICSharpCode.SharpZipLib
Imports Syncfusion.Pdf.Security
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing
Imports System.Globalization.CultureInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The one trailing As clause types both variables as String, and each starts as Nothing rather
    ''' than an empty string.
    ''' </summary>
    Dim strCertificateAY, strPreviousReceiptNo As String
    Dim strPrevCertNo As String 'Earlier Certificate No which will be edited
    ''' <summary>
    ''' Each flag starts False until it is set.
    ''' </summary>
    Dim blnAutoFillPartB As Boolean
    Dim blnMarginChange As Boolean
    Dim blnLoadList As Boolean
    ''' <summary>
    ''' Starts at zero.
    ''' </summary>
    Dim Processed As Long
End Class
