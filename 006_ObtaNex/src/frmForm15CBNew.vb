' Declares part of a Windows Forms form class, holding per-form Boolean flags and a file path,
' plus validation fields shared by every instance.
Imports System.Xml.Serialization
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.ServiceModel
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography.X509Certificates
Imports System.IO.Compression
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports ObtaNex.frmMain
Imports ObtaNex.TaxProAPIs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmForm15CBNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private blnFormChange As Boolean

    Private filePath As String

    Private blnImportFile As Boolean

    Private blnFormLoad As Boolean

    Private blnMarginChange As Boolean

    ''' <summary>
    ''' Shared, so all open instances of this form read and write this one value instead of each
    ''' keeping its own.
    ''' </summary>
    Private Shared blnValid As Boolean

    Private Shared strErrDetails As String
End Class
