' Builds and shows the return-filed report and the TRACES Form 16 and 16A certificate registers on
' one form, and lets the user switch between them. Each radio-button handler hides the other group
' boxes and sizes the chosen box to MDIParent1. It then calls a loader, which builds SQL text and
' fills a spread sheet from the DataTable returned by GetTable. The financial year in
' frmAssesseeIndex.cboFY.Text is the shared filter, and the TRACES queries use its last four
' characters as AY. SQL text differs by blnIsMySql: T-SQL functions and bracketed names in one
' branch, MySQL functions and doubled backslashes in the other.
Imports System.Data.OleDb
Imports System.Web.Mail
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmETDSReport
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------
#Region " Control Events-------- "

    '----------------------------------------------------------------
    Private Sub chkShowSummary_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowSummary.CheckedChanged
        ' Toggles summary mode on whichever grid is showing. Checking hides every data row whose
        ' marker column is not "Total". Unchecking makes those rows visible again. Rows marked
        ' "Total" are never changed, so they stay visible in both modes.
        Dim intCounter As Integer

        ' sprReport is tested first, so if both grids were visible only sprReport would change.
        If chkShowSummary.Checked = True Then
            If sprReport.Visible = True Then
                ' Only rows up to NonEmptyRowCount are scanned, so trailing blank rows keep their
                ' current visibility.
                For intCounter = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
                    ' In sprReport the "Total" marker is in column 2. In the section-wise grid,
                    ' below, it is in column 1.
                    If sprReport_Sheet1.Cells(intCounter, 2).Text <> "Total" Then
                        sprReport_Sheet1.Rows(intCounter).Visible = False
                    End If
                Next
            ElseIf sprSectionWiseReport.Visible = True Then
                For intCounter = 0 To sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
                    If sprSectionWiseReport_Sheet1.Cells(intCounter, 1).Text <> "Total" Then
                        sprSectionWiseReport_Sheet1.Rows(intCounter).Visible = False
                    End If
                Next
            End If
        Else
            ' Clearing the check undoes the hiding above row by row, for the same columns and the
            ' same row range.
            If sprReport.Visible = True Then
                For intCounter = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
                    If sprReport_Sheet1.Cells(intCounter, 2).Text <> "Total" Then
                        sprReport_Sheet1.Rows(intCounter).Visible = True
                    End If
                Next
            ElseIf sprSectionWiseReport.Visible = True Then
                For intCounter = 0 To sprSectionWiseReport_Sheet1.NonEmptyRowCount - 1
                    If sprSectionWiseReport_Sheet1.Cells(intCounter, 1).Text <> "Total" Then
                        sprSectionWiseReport_Sheet1.Rows(intCounter).Visible = True
                    End If
                Next
            End If
        End If
    End Sub

    '----------------------------------------------------------------
    Private Sub radReturnFileReport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radReturnFileReport.CheckedChanged
        ' Errors here are shown to the user with Err.Description. Resume ExitHandler then clears
        ' the error and leaves the handler.
        On Error GoTo ErrHandler
        ' CheckedChanged also fires when the button is cleared. This guard means the view is
        ' rebuilt only when the button becomes selected.
        If radReturnFileReport.Checked = True Then
            grpAssesseeInfo.Visible = False
            grpReturnReport.Visible = True
            grpTDSSummaryReport.Visible = False
            grpTraces16ARegister.Visible = False
            grpTraces16Register.Visible = False
            grpReturnReport.BringToFront()
            ' The group box is placed near the top-left and sized from MDIParent1. It is 30 pixels
            ' narrower and 180 pixels shorter, so it fits inside the parent's client area with the
            ' form's other controls.
            grpReturnReport.Left = 3
            grpReturnReport.Top = 10
            grpReturnReport.Width = MDIParent1.Width - 30
            grpReturnReport.Height = MDIParent1.Height - 180
            ' Both return grids are sized, not just the visible one, so switching format later
            ' needs no resize.
            sprReturn.Width = grpReturnReport.Width - 20
            sprReturn2.Width = grpReturnReport.Width - 20
            ' radFormat1 picks the form-by-form layout grid, and radFormat2 picks the flat bound
            ' grid. If neither is checked, only the group boxes are switched and no data is
            ' loaded.
            If radFormat1.Checked = True Then
                sprReturn.Visible = True
                sprReturn2.Visible = False
                ShowReturnFiledReport()
            Else
                If radFormat2.Checked = True Then
                    sprReturn.Visible = False
                    sprReturn2.Visible = True
                    ShowReturnFiledReport2()
                End If

            End If

        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDSReport : radReturnFileReport_CheckedChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub ShowReturnFiledReport2()
        ' With Resume Next, a failure of the Alter Table statements is ignored. This covers the
        ' case where the columns already exist, so the report can be opened repeatedly.
        On Error Resume Next
        Dim strSql As String
        If blnIsMySql = False Then
            ' On SQL Server these statements add the receipt and TRACES status columns that the
            ' Select below reads. Nothing is altered when blnIsMySql is True.
            strSql = "Alter Table TDS_ReturnDetails Add [ReceiptCopy] [varbinary](max) NULL,[ReceiptStatus] [nvarchar](10) NULL"
            Call RunSql(strSql)
            strSql = "Alter Table TDS_ReturnDetails Add [TRACESReturnStatus] [nvarchar](max) NULL,[TRACESStatusAsOn] [nvarchar](20) NULL,[TRACESRemarks] [nvarchar](max) NULL "
            Call RunSql(strSql)
        Else
            'MySql
        End If

        ' From here on, errors go to the logging handler instead of being skipped.
        On Error GoTo ErrHandler
        If blnIsMySql = False Then
            ' The first half of the Union All returns one row per return record in the selected FY
            ' that has a non-blank ReturnStatus. The second half returns one row per assessee with
            ' no such record, with the FY filled in and blank return fields. Every assessee with a
            ' 10-character TAN therefore appears at least once. The trailing Order By applies to
            ' the combined result.
            strSql = "Select A.Assessee_Name,A.TAN,B.FY,B.TDSForm,B.Quarter, B.ReturnStatus,B.ReturnDate,B.AckNo,B.ReceiptNo,B.CorrectionType, " & _
                        "B.Remarks,B.TRACESReturnStatus,B.TRACESStatusAsOn,B.TRACESRemarks,  " & _
                        "A.Assessee_Group,A.SubGroup,A.Category,A.DeductorType,A.BranchName,A.File_No " & _
                        "From TDS_AssesseeInfo A Left Join [TDS_ReturnDetails] B " & _
                        "On A.AssesseeNo=B.AssesseeNo  " & _
                        "Where FY='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "'  And Isnull(B.ReturnStatus,'') <> '' And Len(A.TAN)=10 " & _
                        "Union All " & _
                        "Select Assessee_Name, TAN,'" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "','','','','','','','','','','','', " & _
                         "Assessee_Group,SubGroup,Category,DeductorType,BranchName,File_No  " & _
                         "From TDS_AssesseeInfo " & _
                         "Where AssesseeNo Not IN (Select AssesseeNo From TDS_ReturnDetails Where FY='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And Isnull(ReturnStatus,'') <> '')  And Len(TAN)=10 Order By Assessee_Name,FY,Quarter,TDSForm"
        Else
            ' Same query in MySQL syntax (Ifnull, Length). Backslashes are doubled before quotes
            ' are doubled, because MySQL string literals treat a backslash as an escape character.
            strSql = "Select A.Assessee_Name,A.TAN,B.FY,B.TDSForm,B.Quarter, B.ReturnStatus,B.ReturnDate,B.AckNo,B.ReceiptNo,B.CorrectionType, " & _
                       "B.Remarks,B.TRACESReturnStatus,B.TRACESStatusAsOn,B.TRACESRemarks,  " & _
                       "A.Assessee_Group,A.SubGroup,A.Category,A.DeductorType,A.BranchName,A.File_No " & _
                       "From TDS_AssesseeInfo A Left Join TDS_ReturnDetails B " & _
                       "On A.AssesseeNo=B.AssesseeNo  " & _
                       "Where FY='" & Replace(Replace(frmAssesseeIndex.cboFY.Text, "\", "\\"), "'", "''") & "'  And Ifnull(B.ReturnStatus,'') <> '' And Length(A.TAN)=10 " & _
                       "Union All " & _
                       "Select Assessee_Name, TAN,'" & Replace(Replace(frmAssesseeIndex.cboFY.Text, "\", "\\"), "'", "''") & "','','','','','','','','','','','', " & _
                        "Assessee_Group,SubGroup,Category,DeductorType,BranchName,File_No  " & _
                        "From TDS_AssesseeInfo " & _
                        "Where AssesseeNo Not IN (Select AssesseeNo From TDS_ReturnDetails Where FY='" & Replace(Replace(frmAssesseeIndex.cboFY.Text, "\", "\\"), "'", "''") & "' And Ifnull(ReturnStatus,'') <> '')  And Length(TAN)=10 Order By Assessee_Name,FY,Quarter,TDSForm"
        End If
        Dim tblReturn As DataTable = GetTable(strSql)
        ' The row count is reset to 0 before binding, so rows from an earlier load do not remain.
        sprReturn2_Sheet1.RowCount = 0
        sprReturn2_Sheet1.RowCount = tblReturn.Rows.Count
        sprReturn2_Sheet1.DataSource = tblReturn
        Dim intCounter As Integer

        ' Each column is widened to fit its content after the data is bound.
        For intCounter = 0 To sprReturn2_Sheet1.Columns.Count - 1
            sprReturn2_Sheet1.Columns(intCounter).Width = sprReturn2_Sheet1.Columns(intCounter).GetPreferredWidth()
        Next intCounter
ExitHandler:
        Exit Sub
ErrHandler:
        LogError("Error at frmETDSReport : ShowReturnFiledReport2 ")
        ReportErrors()
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub ShowReturnFiledReport()

        ' Lays out returns side by side per assessee. Each form has a block of seven columns: Form
        ' 24Q in 2–8, Form 26Q in 9–15, Form 27EQ in 16–22 and Form 27Q in 23–29. Each block fills
        ' downward from the assessee's first row with its own cursor. lngNewRowno is the next free
        ' row below the deepest block.
        On Error GoTo ErrHandler
        Dim strSql As String = ""
        Dim lngRowno24Q As Long
        Dim lngRowno26Q As Long
        Dim lngRowno27EQ As Long
        Dim lngRowno27Q As Long
        Dim lngNewRowno As Long
        Dim strTan As String = ""

        ' -1 means no assessee has been written yet. The first row seen bumps lngNewRowno to 0.
        lngRowno24Q = -1
        lngRowno26Q = -1
        lngRowno27EQ = -1
        lngRowno27Q = -1
        lngNewRowno = -1

        sprReturn_Sheet1.RowCount = 0
        ' The sheet starts at 100 rows and grows by one row whenever a write cursor reaches the
        ' last row.
        sprReturn_Sheet1.RowCount = 100
        If blnIsMySql = False Then
            ' Rows are ordered by name, FY, form and quarter, so all returns of one assessee
            ' arrive together. The TAN-change test below depends on this order. The Where clause
            ' on A.FY and A.TDSForm drops assessees that have no return in the selected FY.
            strSql = "Select A.AssesseeNo,B.AssesseeNo,B.Assessee_Name ,B.TAN, A.FY,A.TDSForm,A.Quarter,A.ReturnStatus,A.ReturnDate,A.AckNo, " & _
                     " A.ReceiptNo,A.CorrectionType,A.Remarks " & _
                     "From TDS_ReturnDetails as A Right Join" & _
                     "(Select AssesseeNo,Assessee_Name,TAN  From TDS_AssesseeInfo  Where Len(TAN)=10) as B " & _
                     "on A.AssesseeNo=B.AssesseeNo  " & _
                     "Where A.FY = '" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' and A.TDSForm<>'' " & _
                     "Order by B.Assessee_Name,A.FY,A.TDSForm,A.Quarter,A.ReturnStatus "
        Else
            ' MySQL form of the same query, with Length instead of Len and backslashes doubled in
            ' the FY literal.
            strSql = "Select A.AssesseeNo,B.AssesseeNo,B.Assessee_Name ,B.TAN, A.FY,A.TDSForm,A.Quarter,A.ReturnStatus,A.ReturnDate,A.AckNo, " & _
                     " A.ReceiptNo,A.CorrectionType,A.Remarks " & _
                     "From TDS_ReturnDetails as A Right Join" & _
                     "(Select AssesseeNo,Assessee_Name,TAN  From TDS_AssesseeInfo  Where Length(TAN)=10) as B " & _
                     "on A.AssesseeNo=B.AssesseeNo  " & _
                     "Where A.FY = '" & Replace(Replace(frmAssesseeIndex.cboFY.Text, "\", "\\"), "'", "''") & "' and A.TDSForm<>''  " & _
                     "Order by B.Assessee_Name,A.FY,A.TDSForm,A.Quarter,A.ReturnStatus "
        End If
        Dim tblReturn As DataTable = GetTable(strSql)
        ' Columns 0 and 1 repeat the name and TAN on every row of an assessee. The Always merge
        ' policy then shows each run of equal values as one cell.
        sprReturn_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        sprReturn_Sheet1.Columns(1).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always

        For intCounter As Short = 0 To tblReturn.Rows.Count - 1
            If lngNewRowno >= sprReturn_Sheet1.RowCount - 1 Then
                sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
            End If

            ' A new TAN starts a new assessee block. All four form cursors move to the first free
            ' row, so the forms line up side by side. Example: after an assessee whose deepest
            ' form used rows 0–2, lngNewRowno is 3, and the next assessee's forms all start at row
            ' 3.
            If strTan <> tblReturn.Rows(intCounter).Item("Tan").ToString Then
                If lngNewRowno = -1 Then
                    lngNewRowno = lngNewRowno + 1
                End If
                lngRowno24Q = lngNewRowno
                lngRowno26Q = lngNewRowno
                lngRowno27EQ = lngNewRowno
                lngRowno27Q = lngNewRowno
                strTan = tblReturn.Rows(intCounter).Item("Tan").ToString
                ' The name and TAN are written only on the block's first row here. Later rows copy
                ' them from the row above in the Else branch.
                sprReturn_Sheet1.Cells(lngNewRowno, 0).Text = tblReturn.Rows(intCounter).Item("Assessee_Name").ToString
                sprReturn_Sheet1.Cells(lngNewRowno, 1).Text = tblReturn.Rows(intCounter).Item("Tan").ToString
            Else
                ' For a repeat TAN, the name and TAN are copied from the row above into the
                ' current free row. This keeps the merged columns continuous down the block.
                sprReturn_Sheet1.Cells(lngNewRowno, 0).Text = sprReturn_Sheet1.Cells(lngNewRowno - 1, 0).Text
                sprReturn_Sheet1.Cells(lngNewRowno, 1).Text = sprReturn_Sheet1.Cells(lngNewRowno - 1, 1).Text
            End If

            If lngNewRowno >= sprReturn_Sheet1.RowCount - 1 Then
                sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
            End If


            ' Example trace for one assessee with two Form 24Q rows and one Form 26Q row. First,
            ' 24Q goes to row 0 and lngNewRowno becomes 1. Next, 24Q goes to row 1 and lngNewRowno
            ' becomes 2. Then 26Q goes to row 0 beside it, and lngNewRowno stays 2 because the 26Q
            ' cursor only reaches 1.
            Select Case tblReturn.Rows(intCounter).Item("TDSForm").ToString
                Case "Form 24Q"
                    If lngRowno24Q >= sprReturn_Sheet1.RowCount - 1 Then
                        sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
                    End If
                    sprReturn_Sheet1.Cells(lngRowno24Q, 2).Text = tblReturn.Rows(intCounter).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 3).Text = tblReturn.Rows(intCounter).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 4).Text = tblReturn.Rows(intCounter).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 5).Text = tblReturn.Rows(intCounter).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 6).Text = tblReturn.Rows(intCounter).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 7).Text = tblReturn.Rows(intCounter).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRowno24Q, 8).Text = tblReturn.Rows(intCounter).Item("Remarks").ToString
                    lngRowno24Q = lngRowno24Q + 1

                    ' lngNewRowno only grows, so it always tracks the deepest block for the
                    ' current assessee.
                    If lngRowno24Q > lngNewRowno Then
                        lngNewRowno = lngRowno24Q
                    End If

                Case "Form 26Q"
                    If lngRowno26Q >= sprReturn_Sheet1.RowCount - 1 Then
                        sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
                    End If
                    sprReturn_Sheet1.Cells(lngRowno26Q, 9).Text = tblReturn.Rows(intCounter).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 10).Text = tblReturn.Rows(intCounter).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 11).Text = tblReturn.Rows(intCounter).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 12).Text = tblReturn.Rows(intCounter).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 13).Text = tblReturn.Rows(intCounter).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 14).Text = tblReturn.Rows(intCounter).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRowno26Q, 15).Text = tblReturn.Rows(intCounter).Item("Remarks").ToString
                    lngRowno26Q = lngRowno26Q + 1

                    If lngRowno26Q > lngNewRowno Then
                        lngNewRowno = lngRowno26Q
                    End If

                Case "Form 27EQ"
                    If lngRowno27EQ >= sprReturn_Sheet1.RowCount - 1 Then
                        sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
                    End If
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 16).Text = tblReturn.Rows(intCounter).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 17).Text = tblReturn.Rows(intCounter).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 18).Text = tblReturn.Rows(intCounter).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 19).Text = tblReturn.Rows(intCounter).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 20).Text = tblReturn.Rows(intCounter).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 21).Text = tblReturn.Rows(intCounter).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRowno27EQ, 22).Text = tblReturn.Rows(intCounter).Item("Remarks").ToString
                    lngRowno27EQ = lngRowno27EQ + 1

                    If lngRowno27EQ > lngNewRowno Then
                        lngNewRowno = lngRowno27EQ
                    End If

                Case "Form 27Q"
                    If lngRowno27Q >= sprReturn_Sheet1.RowCount - 1 Then
                        sprReturn_Sheet1.RowCount = sprReturn_Sheet1.RowCount + 1
                    End If
                    sprReturn_Sheet1.Cells(lngRowno27Q, 23).Text = tblReturn.Rows(intCounter).Item("Quarter").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 24).Text = tblReturn.Rows(intCounter).Item("ReturnStatus").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 25).Text = tblReturn.Rows(intCounter).Item("ReturnDate").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 26).Text = tblReturn.Rows(intCounter).Item("AckNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 27).Text = tblReturn.Rows(intCounter).Item("ReceiptNo").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 28).Text = tblReturn.Rows(intCounter).Item("CorrectionType").ToString
                    sprReturn_Sheet1.Cells(lngRowno27Q, 29).Text = tblReturn.Rows(intCounter).Item("Remarks").ToString
                    lngRowno27Q = lngRowno27Q + 1

                    If lngRowno27Q > lngNewRowno Then
                        lngNewRowno = lngRowno27Q
                    End If
                Case Else
                    ' A form name outside the four known ones writes no return data but still
                    ' takes one row.
                    lngNewRowno = lngNewRowno + 1
            End Select

        Next intCounter

        Dim intCol As Integer
        ' Each column is sized to fit its content once all rows are written.
        For intCol = 0 To sprReturn_Sheet1.ColumnCount - 1
            sprReturn_Sheet1.Columns(intCol).Width = sprReturn_Sheet1.Columns(intCol).GetPreferredWidth()
        Next

ExitHandler:
Exit Sub
ErrHandler:
        LogError("Error at frmETDSReport : ShowReturnFiledReport ")
        ReportErrors()
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------

    Private Sub btnExportToExcel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportToExcel.MouseHover
        ' All four buttons share frmAssesseeIndex.btnImage as a style source. On hover they take
        ' its Image.
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    '----------------------------------------------------------------
    Private Sub btnExportToExcel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportToExcel.MouseLeave
        ' On leave they take its BackgroundImage, which restores the normal look.
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    '----------------------------------------------------------------
    Private Sub btnGenerateSectionWiseSummaryReport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateSectionWiseSummaryReport.MouseHover
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    '----------------------------------------------------------------
    Private Sub btnGenerateSectionWiseSummaryReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateSectionWiseSummaryReport.MouseLeave
        btnGenerateSectionWiseSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    '----------------------------------------------------------------
    Private Sub btnGenerateTDSSummaryReport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateTDSSummaryReport.MouseHover
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    '----------------------------------------------------------------
    Private Sub btnGenerateTDSSummaryReport_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenerateTDSSummaryReport.MouseLeave
        btnGenerateTDSSummaryReport.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    '----------------------------------------------------------------
    Private Sub btnPreviewPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewPrint.MouseHover
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    '----------------------------------------------------------------
    Private Sub btnPreviewPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewPrint.MouseLeave
        btnPreviewPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

#End Region

    '----------------------------------------------------------------
#Region " 16A "

    '----------------------------------------------------------------
    Private Sub radTRACESForm16ARegister_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTRACESForm16ARegister.CheckedChanged
        ' Messages here name frmETDReport, so they can be told apart from the return report
        ' handlers.
        On Error GoTo ErrHandler
        If radTRACESForm16ARegister.Checked Then
            ' Print preview and Excel export are disabled for the ETDS_STANDARD product and
            ' enabled for any other product. This applies only under LIC_VERSION; under other
            ' license types the buttons keep their current state.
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
            ' The group box is positioned and sized like the return report box. The grid inside
            ' gets 20 pixels less width and 50 pixels less height, leaving room for the deductor
            ' combo and buttons.
            grpTraces16ARegister.Left = 3
            grpTraces16ARegister.Top = 10
            grpTraces16ARegister.Width = MDIParent1.Width - 30
            grpTraces16ARegister.Height = MDIParent1.Height - 180
            grpTraces16ARegister.Visible = True
            grpTraces16ARegister.BringToFront()
            sprTRACES16ARegister.Width = grpTraces16ARegister.Width - 20
            sprTRACES16ARegister.Height = grpTraces16ARegister.Height - 50
            ' Only the deductor list is loaded here. The register grid itself is filled by
            ' LoadTRACESForm16AReport.
            Load16AList()
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDReport : radTRACESForm16ARegister_CheckedChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub Load16AList()
        On Error GoTo ErrHandler
        ' AY is taken as the last four characters of the FY text. For example, an FY text ending
        ' in 2020 gives AY '2020'.
        Dim strSql As String = "Select Distinct DeductorName From TDS_TRACES_Certificate_FileHeader16A " & _
                                "Where AY ='" & Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''") & "'"
        Dim tblTraces16A As DataTable = GetTable(strSql)
        cbo16A.Items.Clear()
        ' "All" is always item 0. LoadTRACESForm16AReport treats index 0 as no deductor filter.
        cbo16A.Items.Add("All")
        Dim intCounter As Integer
        For intCounter = 0 To tblTraces16A.Rows.Count - 1
            cbo16A.Items.Add(tblTraces16A.Rows(intCounter).Item("DeductorName").ToString)
        Next intCounter
        ' When at least one deductor exists, the first deductor is preselected instead of "All".
        ' When none exist, "All" is selected.
        If cbo16A.Items.Count > 1 Then
            cbo16A.SelectedIndex = 1
        Else
            cbo16A.SelectedIndex = 0
        End If
ExitHandler:
Exit Sub
ErrHandler:
        LogError("Error at frmETDReport : Load16AList ")
        ReportErrors()
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub Load16List()
        On Error GoTo ErrHandler
        Dim strSql, FormType As String
        ' The same header table serves both certificate kinds, told apart by FormType. "16" is
        ' used when the Form 16 register button is checked, and "16NewFromFY1819" otherwise.
        If radTRACESForm16Register.Checked Then
            FormType = "16"
        Else
            FormType = "16NewFromFY1819"
        End If

        ' FormType is added without quote doubling; it only ever holds one of the two literals set
        ' above.
        strSql = "Select Distinct DeductorName From TDS_TRACES_Certificate_FileHeader_16 " & _
                                "Where AY ='" & Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''") & "' And FormType='" & FormType & "'"
        Dim tblTraces16 As DataTable = GetTable(strSql)
        cbo16.Items.Clear()
        ' As in Load16AList, "All" is item 0, and the first real deductor is preselected when one
        ' exists.
        cbo16.Items.Add("All")
        Dim intCounter As Integer
        For intCounter = 0 To tblTraces16.Rows.Count - 1
            cbo16.Items.Add(tblTraces16.Rows(intCounter).Item("DeductorName").ToString)
        Next intCounter
        If cbo16.Items.Count > 1 Then
            cbo16.SelectedIndex = 1
        Else
            cbo16.SelectedIndex = 0
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        LogError("Error at frmETDReport : Load16List ")
        ReportErrors()
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub LoadTRACESForm16AReport()
        On Error GoTo ErrHandler
        Dim strSql As String
        ' Index 0 ("All") and -1 (nothing selected) produce a query with no Where clause. That
        ' query returns every certificate row, whatever its AY.
        If cbo16A.SelectedIndex = 0 Or cbo16A.SelectedIndex = -1 Then
            ' The first column is the FY text as a literal, so every row shows the chosen year.
            ' The Right Join keeps certificate rows that have no matching header, with blank
            ' deductor fields.
            strSql = "Select " & "'" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' , A.DeductorName,A.DeductorTAN,B.Quarter,A.LastUudatedon, " & _
                     "B.CertificateNo,B.ReceiptNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2," & _
                     "B.Address3,B.Address4,B.Address5,B.ToTalTDSDeducted  " & _
                     "From TDS_TRACES_Certificate_FileHeader16A A  " & _
                     "Right Join TDS_TRACES_Certificate_Info16A B " & _
                     "on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY "
        Else
            ' With a specific deductor selected, rows are limited to the AY from the FY text and
            ' to that deductor name, with quotes doubled.
            strSql = "Select " & "'" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' , A.DeductorName,A.DeductorTAN,B.Quarter,A.LastUudatedon, " & _
                     "B.CertificateNo,B.ReceiptNo,B.DeducteeName,B.DeducteePAN,B.Address1,B.Address2," & _
                     "B.Address3,B.Address4,B.Address5,B.ToTalTDSDeducted  " & _
                     "From TDS_TRACES_Certificate_FileHeader16A A  " & _
                     "Right Join TDS_TRACES_Certificate_Info16A B " & _
                     "on A.AssesseeNo=B.AssesseeNo And A.AY=B.AY " & _
                     "Where A.AY ='" & Replace(Strings.Right(frmAssesseeIndex.cboFY.Text, 4), "'", "''") & "' And A.DeductorName='" & Replace(cbo16A.Text, "'", "''") & "'"
        End If
        ' The Order By is appended after either branch, so both queries sort by deductor, quarter
        ' and deductee.
        strSql = strSql & " Order BY  A.DeductorName,B.Quarter,B.DeducteeName,B.DeducteePAN "
        Dim tblTraces16A As DataTable = GetTable(strSql)
        ' The row count is cleared before rebinding, so no rows from an earlier deductor remain.
        sprTRACES16ARegister_Sheet1.RowCount = 0
        sprTRACES16ARegister_Sheet1.DataSource = tblTraces16A
        Dim intCounter As Integer
        For intCounter = 0 To sprTRACES16ARegister_Sheet1.Columns.Count - 1
            sprTRACES16ARegister_Sheet1.Columns(intCounter).Width = sprTRACES16ARegister_Sheet1.Columns(intCounter).GetPreferredWidth()
        Next intCounter
ExitHandler:
        Exit Sub
ErrHandler:
        LogError("Error at frmETDReport : LoadTRACESForm16AReport ")
        ReportErrors()
        Resume ExitHandler
    End Sub

    '----------------------------------------------------------------
    Private Sub radTRACESForm16Register_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTRACESForm16Register.CheckedChanged
        On Error GoTo ErrHandler
        ' Same pattern as the 16A handler: license-based button states, then the Form 16 group box
        ' is sized and shown, then its deductor list is loaded.
        If radTRACESForm16Register.Checked Then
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
            ' Load16List reads radTRACESForm16Register.Checked, which is True at this point, so
            ' FormType "16" is used.
            Load16List()
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmETDReport : radTRACESForm16ARegister_CheckedChanged " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

#End Region


    '----------------------------------------------------------------

End Class
