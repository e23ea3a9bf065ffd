' Makes sure the TDS summary table exists with its PaymentDate and BSRCode columns, and sends the
' section-wise summary button to one of two report builders. On SQL Server an existing table gets
' the two columns added, and a missing table is created with them; on MySQL the table is created
' only if absent. Errors go to the handler, which logs and reports them and then leaves the
' method.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security

Partial Public Class frmETDSReport
	Inherits System.Windows.Forms.Form

	Private Sub CheckTDSSummaryTable()
        On Error GoTo EventErrHandler
        Dim SQLCommand As String
        Dim TableName As String = "TDS_TDSSummary"
        Dim TableColumn As SqlClient.SqlDataReader

        If TaxPro_TDS.blnIsMySql = False Then	
            SQLCommand = "Select * from sys.Tables where name ='" & TableName & "'"
            TableColumn = Connect.GetReader(SQLCommand)
            ' The reader is closed in both branches before the next SQL command runs on the
            ' connection.
            If TableColumn.HasRows = True Then
                TableColumn.Close()
                ' Errors are ignored around the two ALTER statements, which fail when the columns
                ' are already there.
                On Error Resume Next
                SQLCommand = "Alter Table [" & TableName & "] Add [PaymentDate] [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(SQLCommand)
                SQLCommand = "Alter Table [" & TableName & "] Add [BSRCode] [nvarchar](20) NULL"
                Connect.RunSqlResumeNext(SQLCommand)
                On Error GoTo 0
            Else
                TableColumn.Close()
                SQLCommand = "CREATE TABLE [dbo].[" & TableName & "]([AssesseeNo] [bigint] NULL,[PAN] [nvarchar](50) NULL,[DeducteeName] [nvarchar](max) NULL,[Quarter] [nvarchar](50) NULL,[ReturnType] [nvarchar](50) NULL,[SectionCode] [nvarchar](max) NULL,[TotalPaymentMade] [float] NULL,[TotalTDSDeducted] [float] NULL,[FormNo] [nvarchar](50) NULL,[BSRCode] [nvarchar](50) NULL,[PaymentDate] [nvarchar](20) NULL) ON [PRIMARY]"
                Connect.RunSql(SQLCommand)
            End If
        Else
            ' IF NOT EXISTS leaves an existing MySQL table unchanged.
            SQLCommand = "CREATE TABLE  IF NOT EXISTS " & TableName & "(AssesseeNo bigint NULL,PAN nvarchar(50) NULL,DeducteeName nvarchar(500) NULL,Quarter nvarchar(50) NULL,ReturnType nvarchar(50) NULL,SectionCode nvarchar(500) NULL,TotalPaymentMade Double NULL,TotalTDSDeducted Double NULL,FormNo nvarchar(50) NULL,BSRCode nvarchar(50) NULL,PaymentDate nvarchar(20) NULL)"
            Connect.RunSql(SQLCommand)
        End If

EventExitSub:
        Exit Sub

EventErrHandler:
        Dim srErrorMessage As String = "Error at frmETDSReport : CheckTDSSummaryTable "
        ClsError.LogError(srErrorMessage)
        ClsError.ReportErrors()
        Resume EventExitSub
    End Sub

    Private Sub btnGenerateSectionWiseSummaryReport_Click(sender As Object, e As EventArgs) Handles btnGenerateSectionWiseSummaryReport.Click
        ' The checkbox picks the report: checked gives the date-of-payment version.
        If chkIncludeDateOfPayment.Checked = True Then
            DateWiseSectionWiseTDSSummaryReport()
        Else
            NormalSectionWiseTDSSummaryReport()
        End If
    End Sub
End Class
