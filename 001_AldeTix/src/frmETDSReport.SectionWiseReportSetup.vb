' Makes sure the TDS_TDSSummary table exists with PaymentDate and BSRCode columns, using SQL
' Server or MySQL syntax depending on blnIsMySql. It also routes the section-wise summary button
' to either the date-wise or the normal report.
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    Private Sub CheckTDSSummaryTable()
        On Error GoTo L1
        Dim SSQL As String
        Const TblName0011 As String = "TDS_TDSSummary"
        Dim tdsTDSSummary_Rs As SqlDataReader

        ' On SQL Server the table's existence is checked through sys.Tables before anything is
        ' created.
        If blnIsMySql = False Then
            SSQL = "Select * from sys.Tables where name ='" & TblName0011 & "'"
            tdsTDSSummary_Rs = GetReader(SSQL)
            ' When the table already exists, only the two columns are added. On Error Resume Next
            ' replaces the L1 handler, so a failing ALTER (for example, when the column already
            ' exists) is skipped rather than logged.
            If tdsTDSSummary_Rs.HasRows Then
                tdsTDSSummary_Rs.Close()
                On Error Resume Next
                SSQL = "Alter Table [" & TblName0011 & "] Add [PaymentDate] [nvarchar](20) NULL"
                RunSqlResumeNext(SSQL)

                SSQL = "Alter Table [" & TblName0011 & "] Add [BSRCode] [nvarchar](20) NULL"
                RunSqlResumeNext(SSQL)
                Exit Sub
            End If
            ' The reader is closed on both paths before any further SQL runs.
            tdsTDSSummary_Rs.Close()

            SSQL = "CREATE TABLE [dbo].[" & TblName0011 & "](" & _
            "[AssesseeNo] [bigint] NULL," & _
                "[PAN] [nvarchar](50) NULL," & _
                "[DeducteeName] [nvarchar](max) NULL," & _
                "[Quarter] [nvarchar](50) NULL," & _
                "[ReturnType] [nvarchar](50) NULL," & _
                "[SectionCode] [nvarchar](max) NULL," & _
                "[TotalPaymentMade] [float] NULL," & _
                "[TotalTDSDeducted] [float] NULL," & _
                "[FormNo] [nvarchar](50) NULL," & _
                "[BSRCode] [nvarchar](50) NULL," & _
                "[PaymentDate] [nvarchar](20) NULL" & _
            ") ON [PRIMARY]"
            RunSql(SSQL)
        Else
            ' On MySQL, IF NOT EXISTS avoids a separate lookup. The ALTERs below always run: they
            ' add the columns to an older table and fail harmlessly on a freshly created one.
            SSQL = "CREATE TABLE  IF NOT EXISTS " & TblName0011 & _
            "(AssesseeNo bigint NULL," & _
            "PAN nvarchar(50) NULL," & _
            "DeducteeName nvarchar(500) NULL," & _
            "Quarter nvarchar(50) NULL," & _
            "ReturnType nvarchar(50) NULL," & _
            "SectionCode nvarchar(500) NULL," & _
            "TotalPaymentMade Double NULL," & _
            "TotalTDSDeducted Double NULL," & _
            "FormNo nvarchar(50) NULL," & _
            "BSRCode nvarchar(50) NULL," & _
            "PaymentDate nvarchar(20) NULL" & _
            ")"
            RunSql(SSQL)

            SSQL = "Alter Table " & TblName0011 & " Add COLUMN PaymentDate nvarchar(20) NULL"
            RunSqlResumeNext(SSQL)

            SSQL = "Alter Table " & TblName0011 & " Add COLUMN BSRCode nvarchar(50) NULL"
            RunSqlResumeNext(SSQL)
        End If
L0:
        Exit Sub
' Errors outside the Resume Next section are logged and reported, then control resumes at L0 and
' exits.
L1:
        LogError("Error at frmETDSReport : CheckTDSSummaryTable ")
        ReportErrors()
        Resume L0
    End Sub

    Private Sub btnGenerateSectionWiseSummaryReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateSectionWiseSummaryReport.Click

        ' The checkbox decides whether payment dates appear in the report.
        If chkIncludeDateOfPayment.Checked = True Then
            Call DateWiseSectionWiseTDSSummaryReport()
        Else
            Call NormalSectionWiseTDSSummaryReport()
        End If

    End Sub

End Class
