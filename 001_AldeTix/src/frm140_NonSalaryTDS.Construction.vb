' Holds the form's constructor and disposal, plus state its other members share: a token string,
' two data tables, a counter, a file path and a section list.
Imports FarPoint.Win.Spread
Imports FarPoint.Excel
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports WebDriver

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    Public ITAToken As String = ""
    ''' <summary>
    ''' With As New, each name gets its own DataTable instance.
    ''' </summary>
    Private dtPAN, dtBank As New Data.DataTable
    Private lnChallanCheckingCounter As Long = 0
    Private strCINFilePath As String = ""
    Dim lstSecMaster As New List(Of cls26QSecMasterCorporateModel)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally, so it still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
