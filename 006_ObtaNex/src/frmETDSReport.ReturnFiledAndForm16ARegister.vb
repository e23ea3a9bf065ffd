' Drives the return-filing and TRACES certificate register views of the e-TDS report form. Each
' radio-button handler hides the other report groups, sizes the chosen group to MDIParent1 and
' then fills its grid or deductor list from the database. The return report has two layouts. One
' binds straight to a query that lists every assessee with a 10-character TAN, with or without
' returns for the selected FY. The other is built cell by cell with one column block per TDS form.
' Queries take the FY, or an AY cut from it, from frmAssesseeIndex.cboFY with single quotes
' doubled, and pick SQL Server or MySQL syntax by blnIsMySql.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Web
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports Newtonsoft.Json
Imports RestSharp
Imports RestSharp.Serialization.Json
Imports Newtonsoft.Json.JsonConvert
Imports System.ServiceModel
Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles a summary view on whichever summary grid is showing. Checking hides each non-empty
    ''' row whose label cell is not "Total", and unchecking shows those rows again. sprReport is
    ''' tested first, so if both grids are visible only sprReport changes; if neither is visible
    ''' nothing happens.
    ''' </summary>
    Private Sub chkShowSummary_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowSummary.CheckedChanged
        Dim intRow As Integer

        If chkShowSummary.Checked = True Then

            If sprReport.Visible = True Then
                For intRow = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
                    ' sprReport keeps its label in column 2, while the section-wise grid uses
                    ' column 1. The test is a plain string inequality, so only cells reading
                    ' exactly "Total" are spared.
                    Dim strParticular As String = sprReport_Sheet1.Cells(intRow, 2).Text
                    If strParticular <> "Total" Then
                        sprReport_Sheet1.Rows(intRow).Visible = False
                    End If
                Next
            ElseIf sprSectionWiseReport.Visible = True Then
                For intRow = 0 To sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
                    Dim strParticular As String = sprSectionWiseReport_Sheet1.Cells(intRow, 1).Text
                    If strParticular <> "Total" Then
                        sprSectionWiseReport_Sheet1.Rows(intRow).Visible = False
                    End If
                Next
            End If
        Else
            ' "Total" rows are never touched in either branch, so they stay visible in both
            ' states.
            If sprReport.Visible = True Then
                For intRow = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
                    Dim strParticular As String = sprReport_Sheet1.Cells(intRow, 2).Text
                    If strParticular <> "Total" Then
                        sprReport_Sheet1.Rows(intRow).Visible = True
                    End If
                Next
            ElseIf sprSectionWiseReport.Visible = True Then
                For intRow = 0 To sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
                    Dim strParticular As String = sprSectionWiseReport_Sheet1.Cells(intRow, 1).Text
                    If strParticular <> "Total" Then
                        sprSectionWiseReport_Sheet1.Rows(intRow).Visible = True
                    End If
                Next
            End If
        End If

    End Sub


    ''' <summary>
    ''' Switches the form to the return-filing report, hides the other four groups and loads the
    ''' grid for whichever format radio is checked.
    ''' </summary>
    Private Sub radReturnFileReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radReturnFileReport.CheckedChanged
        On Error GoTo L1

        If radReturnFileReport.Checked = True Then

            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = True
            grpTDSSummaryReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Visible = False

            grpReturnReport.BringToFront()
            grpReturnReport.Left = 3
            grpReturnReport.Top = 10
            ' Sizes follow MDIParent1. For example, a 1200 by 800 parent gives a 1170 by 620 group
            ' and two 1150-wide grids.
            grpReturnReport.Width = MDIParent1.Width - 30
            grpReturnReport.Height = MDIParent1.Height - 180
            sprReturn.Width = grpReturnReport.Width - 20
            sprReturn2.Width = grpReturnReport.Width - 20

            ' If neither format radio is checked, the group is shown but no grid is made visible
            ' or loaded.
            If radFormat1.Checked = True Then
                sprReturn.Visible = True
                sprReturn2.Visible = False
                Call ShowReturnFiledReport()
            Else
                If radFormat2.Checked = True Then
                    sprReturn.Visible = False
                    sprReturn2.Visible = True
                    Call ShowReturnFiledReport2()
                End If
            End If

        End If
L0:
        Exit Sub
' Any error shows its description in a message box and leaves through L0, so the layout steps
' after the failing line are skipped.
L1:
        MsgBox("Error at frmETDSReport : radReturnFileReport_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills the second return layout by binding one query result straight to sprReturn2, one row
    ''' per return or one placeholder row per assessee without a return.
    ''' </summary>
    Private Sub ShowReturnFiledReport2()
        ' Resume Next lets the ALTER TABLE statements fail without stopping the load, as SQL
        ' Server does when a column already exists. The MySQL branch alters nothing.
        On Error Resume Next

        Dim strSql, strParam As String
        If blnIsMySql = False Then
            strSql = "Alter Table TDS_ReturnDetails Add [ReceiptCopy] [varbinary](max) NULL,[ReceiptStatus] [nvarchar](10) NULL"
            Call RunSql(strSql)
            strSql = "Alter Table TDS_ReturnDetails Add [TRACESReturnStatus] [nvarchar](max) NULL,[TRACESStatusAsOn] [nvarchar](20) NULL,[TRACESRemarks] [nvarchar](max) NULL "
            Call RunSql(strSql)
        Else

        End If

        ' Error handling switches back to log-and-report here, so query or binding failures are
        ' recorded rather than ignored.
        On Error GoTo L1

        ' Doubling apostrophes keeps an FY text that contains one inside the SQL string literal.
        Dim strFY As String = Replace(frmAssesseeIndex.cboFY.Text, "'", "''")

        If blnIsMySql = False Then
            ' The first half returns, for assessees with a 10-character TAN, each return row for
            ' the FY that has a non-empty status. The second half returns each remaining such
            ' assessee once, with the FY literal and eleven empty strings. Both halves then have
            ' the same twenty columns for the Union All.
            strSql = "Select A.Assessee_Name,A.TAN,B.FY,B.TDSForm,B.Quarter, B.ReturnStatus,B.ReturnDate,B.AckNo,B.ReceiptNo,B.CorrectionType, " &
                  "B.Remarks,B.TRACESReturnStatus,B.TRACESStatusAsOn,B.TRACESRemarks,  A.Assessee_Group,A.SubGroup,A.Category,A.DeductorType,A.BranchName,A.File_No " &
                "From TDS_AssesseeInfo A Left Join [TDS_ReturnDetails] B On A.AssesseeNo=B.AssesseeNo Where FY='" & strFY & "' " &
                " And Isnull(B.ReturnStatus,'') <> '' And Len(A.TAN)=10 " &
                "Union All " &
                "Select Assessee_Name, TAN,'" & strFY & "','','','','','','','','','','','', Assessee_Group,SubGroup,Category,DeductorType,BranchName,File_No  " &
                "From TDS_AssesseeInfo Where AssesseeNo Not IN " &
                "(Select AssesseeNo From TDS_ReturnDetails Where FY='" & strFY & "' And Isnull(ReturnStatus,'') <> '')  And Len(TAN)=10 " &
                "Order By Assessee_Name,FY,Quarter,TDSForm"

        Else
            ' Same query in MySQL syntax: Ifnull and Length replace Isnull and Len, and the table
            ' name is not bracketed.
            strSql = "Select A.Assessee_Name,A.TAN,B.FY,B.TDSForm,B.Quarter, B.ReturnStatus,B.ReturnDate,B.AckNo,B.ReceiptNo,B.CorrectionType, " &
                "B.Remarks,B.TRACESReturnStatus,B.TRACESStatusAsOn,B.TRACESRemarks,  A.Assessee_Group,A.SubGroup,A.Category,A.DeductorType,A.BranchName,A.File_No " &
                "From TDS_AssesseeInfo A Left Join TDS_ReturnDetails B On A.AssesseeNo=B.AssesseeNo Where FY='" & strFY & "' " &
                " And Ifnull(B.ReturnStatus,'') <> '' And Length(A.TAN)=10 " &
                "Union All " &
                "Select Assessee_Name, TAN,'" & strFY & "','','','','','','','','','','','', Assessee_Group,SubGroup,Category,DeductorType,BranchName,File_No " &
                " From TDS_AssesseeInfo Where AssesseeNo Not IN " &
                "(Select AssesseeNo From TDS_ReturnDetails Where FY='" & strFY & "' And Ifnull(ReturnStatus,'') <> '')  And Length(TAN)=10 " &
                "Order By Assessee_Name,FY,Quarter,TDSForm"
        End If
        Dim dtTab As DataTable = GetTable(strSql)
        ' Setting RowCount to 0 first drops rows from a previous load before the grid is sized to
        ' the new result and bound.
        sprReturn2_Sheet1.RowCount = 0
        sprReturn2_Sheet1.RowCount = dtTab.Rows.Count
        sprReturn2_Sheet1.DataSource = dtTab

        Dim intCol As Integer
        ' Each column is widened to its preferred width only after binding, so the new data
        ' decides the width.
        For intCol = 0 To sprReturn2_Sheet1.Columns.Count - 1
            sprReturn2_Sheet1.Columns(intCol).Width = sprReturn2_Sheet1.Columns(intCol).GetPreferredWidth()
        Next

L0:
        Exit Sub
L1:
        strParam = "Error at frmETDSReport : ShowReturnFiledReport2 "
        LogError(strParam)
        ReportErrors()
        Resume L0
    End Sub
    ''' <summary>
    ''' Builds the first return layout cell by cell. Each assessee gets a block of rows, and inside
    ''' it each TDS form gets its own seven-column block that fills downward independently. The four
    ''' form blocks therefore sit side by side instead of one below another.
    ''' </summary>
    Private Sub ShowReturnFiledReport()
        On Error GoTo L5
        Dim intCol As Integer

        Dim strSQL As String = ""
        Dim strParam As String
        ' lngRow is the next row below everything written for the current assessee. Each
        ' lngRow1_Qn is the next free row in one form's block. The value -1 means nothing has been
        ' written yet.
        Dim lngRow1_Q1, lngRow1_Q2, lngRow1_Q3, lngRow1_Q4, lngRow As Long
        Dim strTAN As String = ""
        Dim i As Short

        lngRow1_Q1 = -1
        lngRow1_Q2 = -1
        lngRow1_Q3 = -1
        lngRow1_Q4 = -1
        lngRow = -1
        ' The grid starts with 100 blank rows. Whenever a cursor reaches the last row, the loop
        ' adds one more, so the grid grows only as needed.
        sprReturn_Sheet1.RowCount = 0
        sprReturn_Sheet1.RowCount = 100

        Dim strFY As String = Replace(frmAssesseeIndex.cboFY.Text, "'", "''")

        If blnIsMySql = False Then
            ' The WHERE on A.FY and A.TDSForm keeps only assessees with a return row for the FY
            ' and a non-empty form. Ordering by name and then form keeps each assessee's rows
            ' together, which the TAN-change test below relies on.
            strSQL = "Select A.AssesseeNo,B.AssesseeNo,B.Assessee_Name ,B.TAN, A.FY,A.TDSForm,A.Quarter,A.ReturnStatus,A.ReturnDate,A.AckNo,  " &
                    "A.ReceiptNo,A.CorrectionType,A.Remarks From TDS_ReturnDetails as A Right Join" &
                    "(Select AssesseeNo,Assessee_Name,TAN  From TDS_AssesseeInfo  Where Len(TAN)=10) as B on A.AssesseeNo=B.AssesseeNo  " &
                    "Where A.FY = '" & strFY & "' and A.TDSForm<>'' " &
                    "Order by B.Assessee_Name,A.FY,A.TDSForm,A.Quarter,A.ReturnStatus "
        Else
            strSQL = "Select A.AssesseeNo,B.AssesseeNo,B.Assessee_Name ,B.TAN, A.FY,A.TDSForm,A.Quarter,A.ReturnStatus,A.ReturnDate,A.AckNo,  " &
                "A.ReceiptNo,A.CorrectionType,A.Remarks From TDS_ReturnDetails as A Right Join" &
                "(Select AssesseeNo,Assessee_Name,TAN  From TDS_AssesseeInfo  Where Length(TAN)=10) as B on A.AssesseeNo=B.AssesseeNo  " &
                "Where A.FY = '" & strFY & "' and A.TDSForm<>''  " &
                "Order by B.Assessee_Name,A.FY,A.TDSForm,A.Quarter,A.ReturnStatus "

        End If
        Dim dtrecord As DataTable = GetTable(strSQL)
        ' Always-merge on the name and TAN columns shows equal values in adjacent rows as one
        ' cell. This is why the Else branch below copies the name and TAN down.
        sprReturn_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
        sprReturn_Sheet1.Columns(1).MergePolicy = MergePolicy.Always

        For i = 0 To dtrecord.Rows.Count - 1
            ' This check, and the similar ones below, keep the target row inside the grid. Each
            ' cursor moves at most one row per record, so adding one row is enough.
            If lngRow >= (sprReturn_Sheet1.RowCount - 1) Then
                sprReturn_Sheet1.RowCount += 1
            End If

            ' A new TAN starts a new assessee block at lngRow, the first row below the previous
            ' assessee's deepest form block. All four form cursors restart there so the blocks
            ' line up.
            If strTAN <> dtrecord.Rows(i).Item("Tan").ToString Then
                ' Only the very first record moves lngRow from -1 to 0; later assessees start
                ' exactly where lngRow already points.
                If lngRow = -1 Then
                    lngRow = lngRow + 1
                End If
                lngRow1_Q1 = lngRow
                lngRow1_Q2 = lngRow
                lngRow1_Q3 = lngRow
                lngRow1_Q4 = lngRow
                strTAN = dtrecord.Rows(i).Item("Tan").ToString
                sprReturn_Sheet1.Cells(lngRow, 0).Text = dtrecord.Rows(i).Item("Assessee_Name").ToString
                sprReturn_Sheet1.Cells(lngRow, 1).Text = dtrecord.Rows(i).Item("Tan").ToString

            Else
                ' For the same assessee, the name and TAN from the row above are copied into
                ' lngRow so the merged cell stretches over the rows the assessee uses.
                sprReturn_Sheet1.Cells(lngRow, 0).Text = sprReturn_Sheet1.Cells(lngRow - 1, 0).Text
                sprReturn_Sheet1.Cells(lngRow, 1).Text = sprReturn_Sheet1.Cells(lngRow - 1, 1).Text

            End If
            If lngRow >= (sprReturn_Sheet1.RowCount - 1) Then
                sprReturn_Sheet1.RowCount += 1
            End If

            ' Each form writes its seven fields into its own block: Form 24Q into columns 2-8, 26Q
            ' into 9-15, 27EQ into 16-22 and 27Q into 23-29.
            Select Case dtrecord.Rows(i).Item("TDSForm").ToString
                Case "Form 24Q"
                    If lngRow1_Q1 >= (sprReturn_Sheet1.RowCount - 1) Then
                        sprReturn_Sheet1.RowCount += 1
                    End If
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 2).Text = dtrecord.Rows(i).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 3).Text = dtrecord.Rows(i).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 4).Text = dtrecord.Rows(i).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 5).Text = dtrecord.Rows(i).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 6).Text = dtrecord.Rows(i).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 7).Text = dtrecord.Rows(i).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q1, 8).Text = dtrecord.Rows(i).Item("Remarks").ToString
                    ' The form's cursor moves down, and lngRow follows the deepest block. For
                    ' example, an assessee with two Form 24Q rows and one Form 26Q row, starting
                    ' at row 0, puts 24Q in rows 0 and 1 and 26Q in row 0. lngRow ends at 2, so
                    ' the next assessee starts at row 2.
                    lngRow1_Q1 = lngRow1_Q1 + 1
                    If lngRow1_Q1 > lngRow Then
                        lngRow = lngRow1_Q1
                    End If
                Case "Form 26Q"
                    If lngRow1_Q2 >= (sprReturn_Sheet1.RowCount - 1) Then
                        sprReturn_Sheet1.RowCount += 1
                    End If

                    sprReturn_Sheet1.Cells(lngRow1_Q2, 9).Text = dtrecord.Rows(i).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 10).Text = dtrecord.Rows(i).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 11).Text = dtrecord.Rows(i).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 12).Text = dtrecord.Rows(i).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 13).Text = dtrecord.Rows(i).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 14).Text = dtrecord.Rows(i).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q2, 15).Text = dtrecord.Rows(i).Item("Remarks").ToString
                    lngRow1_Q2 = lngRow1_Q2 + 1
                    If lngRow1_Q2 > lngRow Then
                        lngRow = lngRow1_Q2
                    End If
                Case "Form 27EQ"
                    If lngRow1_Q3 >= (sprReturn_Sheet1.RowCount - 1) Then
                        sprReturn_Sheet1.RowCount += 1
                    End If

                    sprReturn_Sheet1.Cells(lngRow1_Q3, 16).Text = dtrecord.Rows(i).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 17).Text = dtrecord.Rows(i).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 18).Text = dtrecord.Rows(i).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 19).Text = dtrecord.Rows(i).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 20).Text = dtrecord.Rows(i).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 21).Text = dtrecord.Rows(i).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q3, 22).Text = dtrecord.Rows(i).Item("Remarks").ToString

                    lngRow1_Q3 = lngRow1_Q3 + 1
                    If lngRow1_Q3 > lngRow Then
                        lngRow = lngRow1_Q3
                    End If
                Case "Form 27Q"
                    If lngRow1_Q4 >= (sprReturn_Sheet1.RowCount - 1) Then
                        sprReturn_Sheet1.RowCount += 1
                    End If

                    sprReturn_Sheet1.Cells(lngRow1_Q4, 23).Text = dtrecord.Rows(i).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 24).Text = dtrecord.Rows(i).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 25).Text = dtrecord.Rows(i).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 26).Text = dtrecord.Rows(i).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 27).Text = dtrecord.Rows(i).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 28).Text = dtrecord.Rows(i).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRow1_Q4, 29).Text = dtrecord.Rows(i).Item("Remarks").ToString

                    lngRow1_Q4 = lngRow1_Q4 + 1
                    If lngRow1_Q4 > lngRow Then
                        lngRow = lngRow1_Q4
                    End If
                ' A form other than the four known ones writes no fields but still pushes lngRow
                ' down one row.
                Case Else
                    lngRow = lngRow + 1
            End Select
        Next
        ' Columns are sized after all cells are written so every block fits its longest text.
        For intCol = 0 To sprReturn_Sheet1.ColumnCount - 1
            sprReturn_Sheet1.Columns(intCol).Width = sprReturn_Sheet1.Columns(intCol).GetPreferredWidth()
        Next
L4:
        Exit Sub
' Failures are logged and reported, and the sub then exits with whatever rows were already
' written.
L5:
        strParam = "Error at frmETDSReport : ShowReturnFiledReport "
        LogError(strParam)
        ReportErrors()
        Resume L4
    End Sub


    ''' <summary>
    ''' The hover and leave handlers of the four buttons swap each button's background between
    ''' frmAssesseeIndex.btnImage's Image and its BackgroundImage, which highlights a button while
    ''' the pointer is over it.
    ''' </summary>
    Private Sub btnExportToExcel_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.MouseHover
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportToExcel_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToExcel.MouseLeave
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateSectionWiseSummaryReport_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateSectionWiseSummaryReport.MouseHover
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateSectionWiseSummaryReport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateSectionWiseSummaryReport.MouseLeave
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnGenerateTDSSummaryReport_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateTDSSummaryReport.MouseHover
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnGenerateTDSSummaryReport_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateTDSSummaryReport.MouseLeave
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreviewPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewPrint.MouseHover
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreviewPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewPrint.MouseLeave
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Shows the TRACES Form 16A register group in place of the others and loads its deductor list.
    ''' </summary>
    Private Sub radTRACESForm16ARegister_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTRACESForm16ARegister.CheckedChanged
        On Error GoTo L2

        If radTRACESForm16ARegister.Checked = True Then

            ' License gating applies only under LIC_VERSION. The standard product gets preview and
            ' export disabled, and any other product gets them enabled. Other license types leave
            ' both buttons as they were.
            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        btnPreviewPrint.Enabled = False
                        btnExportToExcel.Enabled = False
                    Case Else
                        btnPreviewPrint.Enabled = True
                        btnExportToExcel.Enabled = True
                End Select
            End If

            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = False
            grpTDSSummaryReport.Visible = False
            grpTraces16Register.Visible = False
            ' The group is placed and sized like the return report group. The grid is then kept 20
            ' narrower and 50 shorter than the group.
            grpTraces16ARegister.Left = 3
            grpTraces16ARegister.Top = 10
            grpTraces16ARegister.Width = MDIParent1.Width - 30
            grpTraces16ARegister.Height = MDIParent1.Height - 180
            grpTraces16ARegister.Visible = True
            grpTraces16ARegister.BringToFront()
            sprTRACES16ARegister.Width = grpTraces16ARegister.Width - 20
            sprTRACES16ARegister.Height = grpTraces16ARegister.Height - 50

            ' Only the deductor combo is filled here; sprTRACES16ARegister is filled by
            ' LoadTRACESForm16AReport.
            Call Load16AList()

        End If

L1:
        Exit Sub
L2:
        MsgBox("Error at frmETDReport : radTRACESForm16ARegister_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

    ''' <summary>
    ''' Fills cbo16A with "All" followed by each distinct deductor name stored in the Form 16A
    ''' header table for the assessment year.
    ''' </summary>
    Private Sub Load16AList()
        On Error GoTo L1

        Dim i As Integer

        Dim dtDeductor As DataTable
        Dim strsql As String

        ' The AY compared here is the last four characters of the FY text, the same value
        ' LoadTRACESForm16AReport uses for its filter.
        strsql = "Select Distinct DeductorName From TDS_TRACES_Certificate_FileHeader16A Where AY ='" & Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''") & "'"
        dtDeductor = GetTable(strsql)
        cbo16A.Items.Clear()
        cbo16A.Items.Add("All")
        For i = 0 To dtDeductor.Rows.Count - 1
            cbo16A.Items.Add(dtDeductor.Rows(i).Item("DeductorName").ToString)
        Next
        ' When at least one deductor exists, the first deductor is selected rather than "All". An
        ' empty result leaves "All" selected at index 0.
        If cbo16A.Items.Count > 1 Then
            cbo16A.SelectedIndex = 1
        Else
            cbo16A.SelectedIndex = 0
        End If

L0:
        Exit Sub
L1:
        Dim strParam As String
        strParam = "Error at frmETDReport : Load16AList "
        LogError(strParam)
        ReportErrors()
        Resume L0
    End Sub
    ''' <summary>
    ''' Fills cbo16 the same way from the Form 16 header table, which holds two form types that are
    ''' told apart by FormType.
    ''' </summary>
    Private Sub Load16List()
        On Error GoTo L1

        Dim i As Integer

        Dim dtDeductor As DataTable
        Dim strsql As String, strPrm As String
        ' The Form 16 register radio selects FormType "16"; any other state selects
        ' "16NewFromFY1819".
        If radTRACESForm16Register.Checked = True Then
            strPrm = "16"
        Else
            strPrm = "16NewFromFY1819"
        End If

        ' The AY is again the last four characters of the FY text. Both the AY and the FormType
        ' must match.
        strsql = "Select Distinct DeductorName From TDS_TRACES_Certificate_FileHeader_16 Where AY ='" & Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''") & "' And FormType='" & strPrm & "'"
        dtDeductor = GetTable(strsql)
        cbo16.Items.Clear()
        cbo16.Items.Add("All")
        For i = 0 To dtDeductor.Rows.Count - 1
            cbo16.Items.Add(dtDeductor.Rows(i).Item("DeductorName").ToString)

        Next
        ' As in Load16AList, the first deductor is preferred over "All" when the list has any.
        If cbo16.Items.Count > 1 Then
            cbo16.SelectedIndex = 1
        Else
            cbo16.SelectedIndex = 0
        End If
L0:
        Exit Sub
L1:
        Dim strParam As String
        strParam = "Error at frmETDReport : Load16List "
        LogError(strParam)
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the Form 16A register grid for the selected AY, either for all deductors or for the
    ''' one chosen in cbo16A.
    ''' </summary>
    Private Sub LoadTRACESForm16AReport()
        On Error GoTo L1
        Dim intCol As Integer
        Dim strSql As String
        Dim strFY As String = Replace(frmAssesseeIndex.cboFY.Text, "'", "''")
        Dim strAY As String = Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''")

        ' Index 0 is "All" and -1 means nothing is selected; both load every deductor for the AY.
        ' Any other index filters on the combo's text.
        If cbo16A.SelectedIndex = 0 Or cbo16A.SelectedIndex = -1 Then
            ' The first column is the FY text as a literal. Certificate rows join header rows on
            ' both AssesseeNo and AY. Because the WHERE tests A.AY, only certificate rows with a
            ' matching header come back.
            strSql = "Select '" & strFY & "' , A.DeductorName,A.DeductorTAN,B.Quarter,A.LastUudatedon, B.CertificateNo,B.ReceiptNo,B.DeducteeName,B.DeducteePAN," &
                 "B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,B.ToTalTDSDeducted  From TDS_TRACES_Certificate_FileHeader16A A " &
                 " Right Join TDS_TRACES_Certificate_Info16A B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY  Where A.AY ='" & strAY & "' " &
                 "Order BY  A.DeductorName,B.Quarter,B.DeducteeName,B.DeducteePAN "
        Else
            strSql = "Select '" & strFY & "' , A.DeductorName,A.DeductorTAN,B.Quarter,A.LastUudatedon, B.CertificateNo,B.ReceiptNo,B.DeducteeName,B.DeducteePAN," &
                 "B.Address1,B.Address2,B.Address3,B.Address4,B.Address5,B.ToTalTDSDeducted  From TDS_TRACES_Certificate_FileHeader16A A " &
                 " Right Join TDS_TRACES_Certificate_Info16A B on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY  Where A.AY ='" & strAY & "' " &
                 "And A.DeductorName='" & Replace(cbo16A.Text, "'", "''") & "' Order BY  A.DeductorName,B.Quarter,B.DeducteeName,B.DeducteePAN "
        End If

        Dim dtrecord As DataTable = GetTable(strSql)
        ' Rows are cleared before the new table is bound, so the result fully replaces the
        ' previous register.
        sprTRACES16ARegister_Sheet1.RowCount = 0
        sprTRACES16ARegister_Sheet1.DataSource = dtrecord

        For intCol = 0 To sprTRACES16ARegister_Sheet1.Columns.Count - 1
            sprTRACES16ARegister_Sheet1.Columns(intCol).Width = sprTRACES16ARegister_Sheet1.Columns(intCol).GetPreferredWidth()
        Next

L0:
        Exit Sub
L1:
        Dim strParam As String
        strParam = "Error at frmETDReport : LoadTRACESForm16AReport "
        LogError(strParam)
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Shows the TRACES Form 16 register group in place of the others, applies the same license
    ''' gating as the Form 16A handler, and loads cbo16.
    ''' </summary>
    Private Sub radTRACESForm16Register_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radTRACESForm16Register.CheckedChanged
        On Error GoTo L2

        If radTRACESForm16Register.Checked = True Then

            If LicenseType = License_Type.LIC_VERSION Then
                Select Case LicenseProduct
                    Case License_Product.ETDS_STANDARD
                        btnPreviewPrint.Enabled = False
                        btnExportToExcel.Enabled = False
                    Case Else
                        btnPreviewPrint.Enabled = True
                        btnExportToExcel.Enabled = True
                End Select
            End If

            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = False
            grpTDSSummaryReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Left = 3
            grpTraces16Register.Top = 10
            grpTraces16Register.Width = MDIParent1.Width - 30
            grpTraces16Register.Height = MDIParent1.Height - 180
            grpTraces16Register.Visible = True
            grpTraces16Register.BringToFront()
            sprTRACES16Register.Width = grpTraces16Register.Width - 20
            sprTRACES16Register.Height = grpTraces16Register.Height - 50

            ' Load16List reads radTRACESForm16Register.Checked, which is already true at this
            ' point, so FormType "16" is used.
            Call Load16List()

        End If

L1:
        Exit Sub
L2:
        ' Any error shows its description in a message box and leaves through L1.
        MsgBox("Error at frmETDReport : radTRACESForm16ARegister_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L1
    End Sub

End Class
