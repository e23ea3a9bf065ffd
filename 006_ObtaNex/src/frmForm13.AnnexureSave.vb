' Saves the form's annexure grids to database tables keyed by assessee number and assessment year,
' and creates each table when it is missing. Each Save routine first calls its matching check
' routine to make sure the table exists. It then reads the current rows for the assessee and year,
' deletes them, builds a fresh DataTable from the grid and hands it to Connect.UpdateDataSet. The
' rows read before the delete go to Connect.RestoreRows if UpdateDataSet returns False, or if an
' error reaches the handler after the delete reported success. Each check routine branches on
' GalreRen_TDS.blnIsMySql: on SQL Server it looks the table up in sys.Tables and creates it only
' when absent, and on MySQL it relies on CREATE TABLE IF NOT EXISTS.
Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ensures TDS_Form13SprIXDetails exists, with AssesseeNo as its only NOT NULL column and five
    ''' amount columns typed float on SQL Server and Double on MySQL. Here errLabel is the handler
    ''' and Err_Renamed the exit, the reverse of every other routine in this file.
    ''' </summary>
    Private Sub checkForm13SprIXDetailsTable()
        On Error GoTo errLabel
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13SprIXDetails"
        If GalreRen_TDS.blnIsMySql = False Then
            ' The lookup filters sys.Tables by name alone, so a table with this name in any schema
            ' counts as present and no CREATE is issued.
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            ' The reader is closed on both branches before another command runs, because SqlClient
            ' allows only one open reader per connection unless multiple active result sets are
            ' enabled.
            If dr.HasRows Then
                dr.Close()
                Return
            Else
                dr.Close()
                ' No key or index is declared, so the schema itself does not stop two rows for the
                ' same assessee and year; the Save routines keep one set per pair by deleting
                ' before they write.
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](50) NULL," & _
                "[AssementYearPeriod] [nvarchar](50) NULL," & _
                "[AmtPayableAdvTax] [float] NULL," & _
                "[AmtPayableSATax] [float] NULL," & _
                "[AmtFOrNotice] [float] NULL," & _
                "[DeductorAmtPaid] [float] NULL," & _
                "[AmtPayableWealthTax] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            ' On MySQL, IF NOT EXISTS makes the statement do nothing when the table is already
            ' there, so this branch needs no separate lookup or reader.
            strTableSql = "CREATE TABLE IF NOT EXISTS  " & strTableName & "(AssesseeNo bigint NOT NULL," & _
                "AY nvarchar(50) NULL," & _
                "AssementYearPeriod nvarchar(50) NULL," & _
                "AmtPayableAdvTax Double NULL," & _
                "AmtPayableSATax Double NULL," & _
                "AmtFOrNotice Double NULL," & _
                "DeductorAmtPaid Double NULL," & _
                "AmtPayableWealthTax Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If
' The success path falls through to this label and returns without showing a message.
Err_Renamed:
        Return
errLabel:
        MsgBox("Error at frmForm13: checkForm13SprIXDetailsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error and continues at the exit label, so the caller is not told the
        ' check failed beyond the message box.
        Resume Err_Renamed
    End Sub

    ''' <summary>
    ''' Replaces the stored annexure 1A rows for the assessee and year on the form with the rows of
    ''' sprAnnIA_Sheet1. Column 0 goes to NatureOfPayment and column 1 to EstimitedAmount, and SrNo
    ''' numbers the rows from 1 in grid order.
    ''' </summary>
    Private Sub SaveForm13Annexure1A()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        ' The table must exist before the snapshot, delete and select below run. The check routine
        ' catches its own errors, so a failed create does not stop this routine at this point.
        checkForm13Annexure1ATable()

        ' Val turns the label text into a number, so "1025" gives 1025 and an empty label gives 0.
        ' Each single quote in the year text is doubled, so AB'C is sent inside the literal as
        ' AB''C.
        strSQL = "delete From TDS_Form13Annexure1A Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' dtOld is read before the delete, so it holds the rows that existed before this save. The
        ' select is built by replacing the exact text "delete From", so the delete string must
        ' keep that casing and spacing for the Replace to match.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        ' blnDeleted keeps RunSql's result, and the handler uses it to decide whether dtOld has to
        ' be written back.
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        ' Once the delete has removed the matching rows, this select returns an empty DataTable
        ' that still carries the table's columns, which NewRow needs to offer the named fields. It
        ' is also the statement later passed to UpdateDataSet and RestoreRows.
        strSQL = "Select * From TDS_Form13Annexure1A Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprAnnIA_Sheet1
            ' Rows 0 through NonEmptyRowCount - 1 are copied in order. With a count of 0 the loop
            ' is skipped, and dtTable reaches UpdateDataSet with no added rows.
            For i = 0 To sprAnnIA_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                ' SrNo is the one-based grid position, so grid row 0 is stored as 1 and row 4 as
                ' 5.
                dr("SrNo") = CStr(i + 1)
                dr("NatureOfPayment") = sprAnnIA_Sheet1.Cells(i, 0).Text
                ' Val reads only the leading number, so a cell holding the text 2500 gives 2500,
                ' while the text 1,200 stops at the comma and gives 1.
                dr("EstimitedAmount") = Val(sprAnnIA_Sheet1.Cells(i, 1).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        ' This write is a separate call from the delete above, so a failure between the two puts
        ' the rows read before the delete back.
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
' Errors from anywhere after On Error land here. errLabel above is the normal exit.
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13Annexure1A " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' If the error came before the delete ran, blnDeleted still has its default of False, so
        ' the stored rows were never removed and nothing is written back.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        ' Resume clears the error and ends the routine through errLabel.
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13Annexure1A exists with the columns SaveForm13Annexure1A fills.
    ''' NatureOfPayment is nvarchar(max) on SQL Server but nvarchar(500) on MySQL, so text longer
    ''' than 500 characters fits in full only on SQL Server.
    ''' </summary>
    Private Sub checkForm13Annexure1ATable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13Annexure1A"
        If GalreRen_TDS.blnIsMySql = False Then
            ' Like checkForm13AnnexureII2Table, this routine checks the connection itself on the
            ' SQL Server branch. It also runs its create through RunSql, where the other check
            ' routines use RunSqlResumeNext.
            DataGateway.CheckDatabaseConnection()
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](50) NULL," & _
                "[SrNo] [bigint] NULL," & _
                "[NatureOfPayment] [nvarchar](max) NULL," & _
                "[EstimitedAmount] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSql(strTableSql)
            End If
        Else
            ' The MySQL columns mirror the SQL Server ones, with float written as Double and
            ' nvarchar(max) capped at 500.
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,SrNo bigint NULL,NatureOfPayment nvarchar(500) NULL,EstimitedAmount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13Annexure1ATable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Applies the same delete-then-rewrite cycle to sprIntOnSecurities_Sheet1. Grid columns 0 to 4
    ''' map to Description, NoOfSecurities, Date, Amount and EstimatedAmount.
    ''' </summary>
    Private Sub SaveForm13IntOnSecurities()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        checkForm13IntOnSecuritiesTable()
        strSQL = "delete From TDS_Form13IntOnSecurities Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot of the rows held before this save, taken by turning the delete text into a
        ' select.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form13IntOnSecurities Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprIntOnSecurities_Sheet1
            For i = 0 To sprIntOnSecurities_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                dr("Description") = sprIntOnSecurities_Sheet1.Cells(i, 0).Text
                ' NoOfSecurities is saved as the cell's display text, not through Val, so a count
                ' such as 1,000 is kept exactly as shown.
                dr("NoOfSecurities") = sprIntOnSecurities_Sheet1.Cells(i, 1).Text
                ' Date is stored as display text in an nvarchar(20) column, not as a date value,
                ' so the saved form is whatever format the grid shows.
                dr("Date") = sprIntOnSecurities_Sheet1.Cells(i, 2).Text
                dr("Amount") = Val(sprIntOnSecurities_Sheet1.Cells(i, 3).Value)
                dr("EstimatedAmount") = Val(sprIntOnSecurities_Sheet1.Cells(i, 4).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        ' Amount and EstimatedAmount were stored through Val, so an empty or non-numeric cell is
        ' written as 0, not NULL.
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13IntOnSecurities " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Writes the snapshot back only when the delete reported success.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13IntOnSecurities exists. AY is nvarchar(20) on both engines, narrower than
    ''' the 50 used by the annexure 1A and II tables, so a longer year text does not fit here.
    ''' </summary>
    Private Sub checkForm13IntOnSecuritiesTable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13IntOnSecurities"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](20) NULL," & _
                "[Description] [nvarchar](max) NULL," & _
                "[NoOfSecurities] [nvarchar](max) NULL," & _
                "[Date] [nvarchar](20) NULL," & _
                "[Amount] [float] NULL," & _
                "[EstimatedAmount] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            ' Description and NoOfSecurities are capped at 500 characters on MySQL but are
            ' nvarchar(max) on SQL Server.
            strTableSql = "CREATE TABLE IF NOT EXISTS  " & strTableName & "(AssesseeNo bigint NOT NULL," & _
                "AY nvarchar(20) NULL," & _
                "Description nvarchar(500) NULL," & _
                "NoOfSecurities nvarchar(500) NULL," & _
                "Date nvarchar(20) NULL," & _
                "Amount Double NULL," & _
                "EstimatedAmount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13IntOnSecuritiesTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Saves one of two grids per call. When sprTCSScheduleI is visible, its sheet goes to
    ''' TDS_Form13AnnexureII; otherwise sprTCSScheduleII_Sheet1 goes to TDS_Form13AnnexureII2. Both
    ''' use grid columns 0 to 3 as Name, Date, Nature and Amount.
    ''' </summary>
    Private Sub SaveForm13AnnexureII()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dsTable As New DataSet
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        ' These are declared before the branch so both branches and the handler share one snapshot
        ' and one flag. If an error comes before either delete runs, blnDeleted stays False and
        ' nothing is restored.
        Dim dtOld As DataTable, blnDeleted As Boolean
        If sprTCSScheduleI.Visible = True Then
            DataGateway.CheckDatabaseConnection()
            'Annexure II
            checkForm13AnnexureIITable()
            strSQL = "delete From TDS_Form13AnnexureII Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
            dtOld = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
            blnDeleted = Connect.RunSql(strSQL)

            strSQL = "Select * From TDS_Form13AnnexureII Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
            dtTable = Connect.GetTable(strSQL)
            With sprTCSScheduleI_Sheet1
                For i = 0 To sprTCSScheduleI_Sheet1.NonEmptyRowCount - 1
                    dr = dtTable.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("AY") = cboAssessmentYear.Text
                    dr("Name") = sprTCSScheduleI_Sheet1.Cells(i, 0).Text
                    dr("Date") = sprTCSScheduleI_Sheet1.Cells(i, 1).Text
                    dr("Nature") = sprTCSScheduleI_Sheet1.Cells(i, 2).Text
                    ' Only Amount goes through Val. Name, Date and Nature keep the cell text as
                    ' shown.
                    dr("Amount") = Val(sprTCSScheduleI_Sheet1.Cells(i, 3).Value)
                    dtTable.Rows.Add(dr)
                Next
            End With
            If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)
        Else
            DataGateway.CheckDatabaseConnection()
            ' TDS_Form13AnnexureII2 has the same columns as TDS_Form13AnnexureII, so this branch
            ' differs from the one above only in the source sheet and the table name.
            checkForm13AnnexureII2Table()
            strSQL = "delete From TDS_Form13AnnexureII2 Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
            dtOld = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
            blnDeleted = Connect.RunSql(strSQL)

            strSQL = "Select * From TDS_Form13AnnexureII2 Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
            dtTable = Connect.GetTable(strSQL)
            With sprTCSScheduleII_Sheet1
                For i = 0 To sprTCSScheduleII_Sheet1.NonEmptyRowCount - 1
                    dr = dtTable.NewRow
                    dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr("AY") = cboAssessmentYear.Text
                    dr("Name") = sprTCSScheduleII_Sheet1.Cells(i, 0).Text
                    dr("Date") = sprTCSScheduleII_Sheet1.Cells(i, 1).Text
                    dr("Nature") = sprTCSScheduleII_Sheet1.Cells(i, 2).Text
                    dr("Amount") = Val(sprTCSScheduleII_Sheet1.Cells(i, 3).Value)
                    dtTable.Rows.Add(dr)
                Next
            End With
            If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13AnnexureII " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' At this point dtOld holds the snapshot of whichever table the chosen branch was working
        ' on.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    Private Sub checkForm13AnnexureIITable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13AnnexureII"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](50) NULL," & _
                "[Name] [nvarchar](max) NULL," & _
                "[Date] [nvarchar](20) NULL," & _
                "[Nature] [nvarchar](max) NULL," & _
                "[Amount] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,Name nvarchar(500) NULL,Date nvarchar(20) NULL,Nature nvarchar(500) NULL,Amount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13AnnexureIITable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    Private Sub checkForm13AnnexureII2Table()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13AnnexureII2"
        If GalreRen_TDS.blnIsMySql = False Then
            DataGateway.CheckDatabaseConnection()
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                    "[AssesseeNo] [bigint] NOT NULL," & _
                    "[AY] [nvarchar](50) NULL," & _
                    "[Name] [nvarchar](max) NULL," & _
                    "[Date] [nvarchar](20) NULL," & _
                    "[Nature] [nvarchar](max) NULL," & _
                    "[Amount] [float] NULL" & _
                    ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(50) NULL,Name nvarchar(500) NULL,Date nvarchar(20) NULL,Nature nvarchar(500) NULL,Amount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13AnnexureII2Table " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Rewrites TDS_Form13OtherInterest from sprOtherInterest_Sheet1. Column 1 is the numeric
    ''' Amount and column 2 the text Date, so the grid's column order differs from the numeric and
    ''' text grouping.
    ''' </summary>
    Private Sub SaveForm13OtherInterest()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        checkForm13OtherInterestTable()
        strSQL = "delete From TDS_Form13OtherInterest Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form13OtherInterest Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprOtherInterest_Sheet1
            For i = 0 To sprOtherInterest_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                dr("Name") = sprOtherInterest_Sheet1.Cells(i, 0).Text
                dr("Amount") = Val(sprOtherInterest_Sheet1.Cells(i, 1).Value)
                dr("Date") = sprOtherInterest_Sheet1.Cells(i, 2).Text
                ' Period and Rate are kept as cell text, so a rate typed as 9.5% is saved as typed
                ' rather than as a number.
                dr("Period") = sprOtherInterest_Sheet1.Cells(i, 3).Text
                dr("Rate") = sprOtherInterest_Sheet1.Cells(i, 4).Text
                ' Column 5 goes through Val, so an empty cell is saved as 0.
                dr("EstimatedAmount") = Val(sprOtherInterest_Sheet1.Cells(i, 5).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13OtherInterest " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Restore happens only after a successful delete, matching the other Save routines.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13OtherInterest exists. AY is only nvarchar(10) here, and Rate is
    ''' nvarchar(50) on both engines while Name and Period differ between max and 500.
    ''' </summary>
    Private Sub checkForm13OtherInterestTable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13OtherInterest"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                   "[AssesseeNo] [bigint] NOT NULL," & _
                   "[AY] [nvarchar](10) NULL," & _
                   "[Name] [nvarchar](max) NULL," & _
                   "[Amount] [float] NULL," & _
                   "[Date] [nvarchar](20) NULL," & _
                   "[Period] [nvarchar](max) NULL," & _
                   "[Rate] [nvarchar](50) NULL," & _
                   "[EstimatedAmount] [float] NULL" & _
                   ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            strTableSql = "CREATE TABLE IF NOT EXISTS  " & strTableName & "(AssesseeNo bigint NOT NULL," & _
                   "AY nvarchar(10) NULL," & _
                   "Name nvarchar(500) NULL," & _
                   "Amount Double NULL," & _
                   "Date nvarchar(20) NULL," & _
                   "Period nvarchar(500) NULL," & _
                   "Rate nvarchar(50) NULL," & _
                   "EstimatedAmount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13OtherInterestTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Rewrites TDS_Form13InsuranceCommission from sprInsurenceIII_Sheet1 using two grid columns:
    ''' column 0 to Name and column 1, through Val, to EstimatedAmount.
    ''' </summary>
    Private Sub SaveForm13InsuranceCommission()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        checkForm13InsuranceCommissionTable()
        strSQL = "delete From TDS_Form13InsuranceCommission Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form13InsuranceCommission Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprInsurenceIII_Sheet1
            For i = 0 To sprInsurenceIII_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                dr("Name") = sprInsurenceIII_Sheet1.Cells(i, 0).Text
                dr("EstimatedAmount") = Val(sprInsurenceIII_Sheet1.Cells(i, 1).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        ' With only two columns per row, a grid row whose Name cell is empty still produces a row
        ' with an empty Name and an amount, as long as it falls within NonEmptyRowCount.
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13InsuranceCommission " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13InsuranceCommission exists with AY nvarchar(10), and Name as max on SQL
    ''' Server or 500 on MySQL.
    ''' </summary>
    Private Sub checkForm13InsuranceCommissionTable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13InsuranceCommission"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](10) NULL," & _
                "[Name] [nvarchar](max) NULL," & _
                "[EstimatedAmount] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(10) NULL,Name nvarchar(500) NULL,EstimatedAmount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13InsuranceCommissionTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Rewrites TDS_Form13Dividends from sprDividends_Sheet1. Grid columns 0 to 5 map to Name,
    ''' NoOfShares, ClassOfShares, Total, DistinctiveShares and EstimatedAmount.
    ''' </summary>
    Private Sub SaveForm13Dividends()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        checkForm13DividendsTable()
        ' The doubled space before And leaves the query unchanged, and the Replace on the next
        ' line still finds "delete From".
        strSQL = "delete From TDS_Form13Dividends Where AssesseeNo = " & Val(lblAssesseeNo.Text) & "  And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form13Dividends Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprDividends_Sheet1
            For i = 0 To sprDividends_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                dr("Name") = sprDividends_Sheet1.Cells(i, 0).Text
                ' NoOfShares is kept as text, so 1,000 is stored as shown, whereas the same text
                ' in the Total column would become 1 through Val.
                dr("NoOfShares") = sprDividends_Sheet1.Cells(i, 1).Text
                dr("ClassOfShares") = sprDividends_Sheet1.Cells(i, 2).Text
                dr("Total") = Val(sprDividends_Sheet1.Cells(i, 3).Value)
                ' DistinctiveShares is stored as free text in a max or 500-character column, so
                ' share ranges can be entered in any form.
                dr("DistinctiveShares") = sprDividends_Sheet1.Cells(i, 4).Text
                dr("EstimatedAmount") = Val(sprDividends_Sheet1.Cells(i, 5).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13Dividends " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13Dividends exists. Four text columns are nvarchar(max) on SQL Server and
    ''' 500 characters on MySQL, and AY is nvarchar(10).
    ''' </summary>
    Private Sub checkForm13DividendsTable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13Dividends"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](10) NULL," & _
                "[Name] [nvarchar](max) NULL," & _
                "[NoOfShares] [nvarchar](max) NULL," & _
                "[ClassOfShares] [nvarchar](max) NULL," & _
                "[Total] [float] NULL," & _
                "[DistinctiveShares] [nvarchar](max) NULL," & _
                "[EstimatedAmount] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(10) NULL,Name nvarchar(500) NULL,NoOfShares nvarchar(500) NULL,ClassOfShares nvarchar(500) NULL,Total Double NULL,DistinctiveShares nvarchar(500) NULL,EstimatedAmount Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13: checkForm13DividendsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub


    ''' <summary>
    ''' Rewrites TDS_Form13Salary from sprSalari_Sheet1. Columns 0 and 1 are text for Name and
    ''' Period, and columns 2 to 5 go through Val into Amount, HPIncome, SourcesIncome and
    ''' EstimatedIncome.
    ''' </summary>
    Private Sub SaveForm13Salary()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dr As DataRow
        Dim blnIsChanged As Boolean = False
        Dim i As Integer
        DataGateway.CheckDatabaseConnection()
        checkForm13SalaryTable()
        strSQL = "delete From TDS_Form13Salary Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = Connect.RunSql(strSQL)

        strSQL = "Select * From TDS_Form13Salary Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        dtTable = Connect.GetTable(strSQL)
        With sprSalari_Sheet1
            For i = 0 To sprSalari_Sheet1.NonEmptyRowCount - 1
                dr = dtTable.NewRow
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("AY") = cboAssessmentYear.Text
                dr("Name") = sprSalari_Sheet1.Cells(i, 0).Text
                dr("Period") = sprSalari_Sheet1.Cells(i, 1).Text
                ' Each of the four amount cells is read on its own, so a blank HPIncome cell
                ' becomes 0 without affecting the others in the row.
                dr("Amount") = Val(sprSalari_Sheet1.Cells(i, 2).Value)
                dr("HPIncome") = Val(sprSalari_Sheet1.Cells(i, 3).Value)
                dr("SourcesIncome") = Val(sprSalari_Sheet1.Cells(i, 4).Value)
                dr("EstimatedIncome") = Val(sprSalari_Sheet1.Cells(i, 5).Value)
                dtTable.Rows.Add(dr)
            Next
        End With
        ' UpdateDataSet receives the select text as its only description of the target table, so
        ' this string must stay a select over TDS_Form13Salary.
        If Connect.UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

errLabel:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm13 : SaveForm13Salary " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' The write-back of dtOld is tied to the delete's success, not to how far the grid loop
        ' got.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume errLabel
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13Salary exists with four float (SQL Server) or Double (MySQL) amount
    ''' columns, and AY limited to 10 characters on both engines.
    ''' </summary>
    Private Sub checkForm13SalaryTable()
        On Error GoTo Err_Renamed
        Dim strTableSql As String
        Dim strTableName As String = "TDS_Form13Salary"
        If GalreRen_TDS.blnIsMySql = False Then
            strTableSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strTableSql)
            If dr.HasRows Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
                strTableSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[AssesseeNo] [bigint] NOT NULL," & _
                "[AY] [nvarchar](10) NULL," & _
                "[Name] [nvarchar](max) NULL," & _
                "[Period] [nvarchar](max) NULL," & _
                "[Amount] [float] NULL," & _
                "[HPIncome] [float] NULL," & _
                "[SourcesIncome] [float] NULL," & _
                "[EstimatedIncome] [float] NULL" & _
                ") ON [PRIMARY]"
                Connect.RunSqlResumeNext(strTableSql)
            End If
        Else
            ' Name and Period are capped at 500 characters on MySQL but are nvarchar(max) on SQL
            ' Server.
            strTableSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NOT NULL,AY nvarchar(10) NULL,Name nvarchar(500) NULL,Period nvarchar(500) NULL,Amount Double NULL,HPIncome Double NULL,SourcesIncome Double NULL,EstimatedIncome Double NULL)"
            Connect.RunSqlResumeNext(strTableSql)
        End If

errLabel:
        Exit Sub
Err_Renamed:
        ' The message names the routine, and because Resume follows, SaveForm13Salary continues as
        ' if the check had finished.
        MsgBox("Error at frmForm13: checkForm13SalaryTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume errLabel
    End Sub

End Class
