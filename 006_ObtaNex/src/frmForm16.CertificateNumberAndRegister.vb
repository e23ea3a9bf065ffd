' Proposes the next manual Form 16 certificate number, fills the quarterly receipt numbers from
' filed Form 24Q returns, keeps derived totals in step with edits, and saves certificate numbers
' and statuses typed into the register grid. Queries are filtered on lblAssesseeNo, the first four
' characters of txtAY, and frmAssesseeIndex.cboFY. blnIsMySql chooses between SQL Server and MySQL
' syntax. Edits to the margin boxes set blnMarginChange, which btnPreview_Click reads and clears.
Imports System.Data.SqlClient
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Math
Imports System.ComponentModel
Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The number has the form "M-" + first three TAN characters + "-" + FY + "-" + counter. The
    ''' query strips that prefix from each stored 16-Manual CertificateNo and takes the highest
    ''' remaining integer. For example, TAN "ABC12345D", FY "2023-24" and a highest stored value of
    ''' M-ABC-2023-24-7 give M-ABC-2023-24-8. When no rows match, MAX is null, Val turns it into 0,
    ''' and the counter becomes 1.
    ''' </summary>
    Private Sub GetCertificateNo()
10:     On Error GoTo L1
        Dim sqlStr, strNo As String
        ' Both readers start as Nothing so the error handler can close whichever one was actually
        ' opened.
        Dim dtrCN As SqlDataReader = Nothing
        Dim mysqlrdr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        ' The two branches must build the same prefix and filters. SQL Server converts the
        ' remainder with Convert(bigint) and MySQL with Cast As Unsigned.
        If blnIsMySql = False Then
20:         sqlStr = "Select Max(Convert(bigint,Replace(CertificateNo,'M-" & Replace(Microsoft.VisualBasic.Left(txtTAN.Text, 3), "'", "''") & "-" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "-' ,''))) as CNO From [TDS_TRACES_Certificate_Info_16]  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16-Manual'"
30:         dtrCN = GetReader(sqlStr)
40:         If dtrCN.Read Then
50:             strNo = Val(IIf(IsDBNull(dtrCN("CNO")), "", dtrCN("CNO"))).ToString
60:             If strNo = "" Then
70:                 txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & 1
80:             Else
90:                 txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & Val(strNo) + 1
100:            End If
110:        Else
120:            txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & 1
130:        End If
140:        If Not dtrCN Is Nothing Then dtrCN.Close()
150:    Else
            'by mysql
160:        sqlStr = "Select Max(Cast(Replace(CertificateNo,'M-" & Replace(Microsoft.VisualBasic.Left(txtTAN.Text, 3), "'", "''") & "-" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "-' ,'') As Unsigned)) as CNO From TDS_TRACES_Certificate_Info_16  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16-Manual'"
170:        mysqlrdr = GetReaderMysql(sqlStr)
180:        If mysqlrdr.Read Then
190:            strNo = Val(IIf(IsDBNull(mysqlrdr("CNO")), "", mysqlrdr("CNO"))).ToString
200:            If strNo = "" Then
210:                txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & 1
220:            Else
230:                txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & Val(strNo) + 1
240:            End If
250:        Else
260:            txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & 1
270:        End If


280:        If Not mysqlrdr Is Nothing Then mysqlrdr.Close()

290:    End If
L0:     Exit Sub
' On failure any open reader is closed, and txtCertificateNo keeps whatever it held before the
' failing step.
L1:     If Not dtrCN Is Nothing Then dtrCN.Close()
        If Not mysqlrdr Is Nothing Then mysqlrdr.Close()
        MsgBox("Error at frmForm16 : GetCertificateNo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' GetCertificateNo runs after ResetForm, so the proposed number is the last value written to
    ''' txtCertificateNo.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
10:     ResetForm(False)
20:     GetCertificateNo()
    End Sub

    ''' <summary>
    ''' Only original Form 24Q returns for this assessee and FY are read. Each row's Quarter selects
    ''' a box. Quarters without a row leave their box unchanged, values other than Q1 to Q4 are
    ''' ignored, and if two rows share a quarter the later row wins. A null ReceiptNo writes empty
    ''' text.
    ''' </summary>
    Private Sub btnAutoFillReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoFillReceiptNo.Click
10:     On Error GoTo L1
20:     Dim dtReturn As New DataTable
        Dim dRow As DataRow

        Dim strSql As String = "Select Quarter,ReceiptNo From TDS_ReturnDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And TDSForm='Form 24Q' And ReturnStatus='Original Return Filed'"
30:     CheckDatabaseConnection()
40:     dtReturn = GetTable(strSql)
50:     For Row As Integer = 0 To dtReturn.Rows.Count - 1
60:         dRow = dtReturn.Rows(Row)
70:         Select Case IIf(IsDBNull(dRow.Item("Quarter")), "", dRow.Item("Quarter"))
            Case "Q1"
80:             txtReceiptNumber1.Text = IIf(IsDBNull(dRow.Item("ReceiptNo")), "", dRow.Item("ReceiptNo"))
            Case "Q2"
90:             txtReceiptNumber2.Text = IIf(IsDBNull(dRow.Item("ReceiptNo")), "", dRow.Item("ReceiptNo"))
            Case "Q3"
100:            txtReceiptNumber3.Text = IIf(IsDBNull(dRow.Item("ReceiptNo")), "", dRow.Item("ReceiptNo"))
            Case "Q4"
110:            txtReceiptNumber4.Text = IIf(IsDBNull(dRow.Item("ReceiptNo")), "", dRow.Item("ReceiptNo"))
120:        End Select

130:    Next


L0:     Exit Sub
L1:     MsgBox("Error at frmForm16 : btnAutoFillReceiptNo_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub chkShowNilTDSCertificate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowNilTDSCertificate.CheckedChanged
10:     LoadSavedList()
    End Sub

    Private Sub sprDeduction_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub

    ''' <summary>
    ''' Keeps txtOtherChapVIA equal to the sum of column 4. An index of -1 means the change is not a
    ''' single cell, so nothing is totalled.
    ''' </summary>
    Private Sub sprDeduction_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        Select Case e.Column
            Case 4
                ' Clearing first makes Val read 0 at the start of the running total. Blank or
                ' non-numeric cells count as 0, so 1500, "" and 2000 give 3500.
                txtOtherChapVIA.Text = ""
20:            For Row As Integer = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
30:                txtOtherChapVIA.Text = Val(txtOtherChapVIA.Text) + Val(sprDeduction_Sheet1.Cells(Row, 4).Value)
40:            Next
        End Select
    End Sub

    ''' <summary>
    ''' Only sets the flag; the margin is saved at the next preview.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
10:     blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
10:     blnMarginChange = True
    End Sub

    ''' <summary>
    ''' The title joins the employer name and AY, for example "ABC/A.Y.2024-25/Form 16 Register".
    ''' </summary>
    Private Sub btnPreviewRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewRegister.Click
10:     PrintSpreadSheet(sprRegister, txtEmployerName.Text & "/A.Y." & txtAY.Text & "/Form 16 Register", "TaxPro e-TDS")
    End Sub

    Private Sub btnExportRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportRegister.Click
10:     TaxPro_TDS.ExportSpreadsheetToExcel(sprRegister)
    End Sub

    ''' <summary>
    ''' Writes grid columns 1 and 2 back as CertificateNumber and CertificateStatus, matching column
    ''' 0 against CertificateNo together with assessee, AY and form type. With no option checked,
    ''' strFormType is "" and no rows match. Each row runs its own UPDATE, so rows saved before an
    ''' error stay saved and the remaining rows are skipped.
    ''' </summary>
    Private Sub btnSaveCustomNoAndStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCustomNoAndStatus.Click
        Dim strFormType, strSql As String
        Dim CertNo, CertNumber, CertStatus As String
        On Error GoTo L1
10:     Me.Cursor = Cursors.WaitCursor
20:     strFormType = ""
30:     If radManual.Checked Then
40:         strFormType = "16-Manual"
50:     ElseIf rad24Q.Checked Then
60:         strFormType = "16-24Q"
70:     ElseIf radComputation.Checked Then
80:         strFormType = "16-Corporate"
90:     End If
        ' Rows after the last non-empty row are not visited.
        Dim Row As Integer
100:    For Row = 0 To sprRegister_Sheet1.NonEmptyRowCount - 1
110:        CertNo = sprRegister_Sheet1.Cells(Row, 0).Text
120:        CertNumber = sprRegister_Sheet1.Cells(Row, 1).Text
130:        CertStatus = sprRegister_Sheet1.Cells(Row, 2).Text
140:        strSql = "Update [TDS_TRACES_Certificate_Info_16] Set CertificateNumber = '" & Replace(CertNumber, "'", "''") & "', " & _
                    "CertificateStatus = '" & Replace(CertStatus, "'", "''") & "' " & _
                    "Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' " & _
                    "And CertificateNo='" & Replace(CertNo, "'", "''") & "'"
150:        CheckDatabaseConnection()
160:        RunSql(strSql)
180:    Next
' Both the normal end and the error path pass through here, so the wait cursor is always reset.
L0:     Me.Cursor = Cursors.Default
        Exit Sub
L1:     MsgBox("Error at frmForm16 : btnSaveCustomNoAndStatus_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Only a change to txtStandardDeduction triggers this sum. For example, 0 + 2500 + 50000 gives
    ''' 52500.
    ''' </summary>
    Private Sub txtStandardDeduction_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStandardDeduction.TextChanged
10:     txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text)
    End Sub

End Class
