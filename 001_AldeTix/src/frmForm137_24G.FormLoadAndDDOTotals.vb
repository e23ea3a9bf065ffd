' Lays out and loads the Form 24G statement screen and keeps its summary boxes in step with two
' spreadsheet grids: the original DDO grid and the revised DDO grid used for corrections. On load,
' the form checks its tables, sizes its controls to the MDI parent, fills deductor data and picks
' default combo entries. It uses the shared flags blnFormLoad, blnFormChange and blnDirectLoad to
' decide which defaults to apply. After load, cell edits, row navigation and the correction-type
' choice recompute the total boxes and the Add/Update/Delete counters. Several routines write to
' the same text boxes, so whichever runs last sets what is shown.
Imports FarPoint.Win.Spread

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a sub-ministry display name to a two-digit code by exact whole-string match, for
    ''' example "Coal" gives "06" and "Others" gives "99". Any name not in the table, including one
    ''' that differs only in spacing or spelling, returns an empty string, so callers must treat ""
    ''' as "no code".
    ''' </summary>
    Private Function GetSubMinistryCode(ByVal strSubMinistry As String)
        Select Case strSubMinistry
            Case "Agriculture"
                Return "01"
            Case "Atomic Energy"
                Return "02"
            Case "Fertilizers"
                Return "03"
            Case "Chemicals & Petrochemicals"
                Return "04"
            Case "Civil Aviation & Tourism"
                Return "05"
            Case "Coal"
                Return "06"
            Case "Consumer Affairs, Food & Public Distribution"
                Return "07"
            Case "Commerce & Textiles"
                Return "08"
            Case "Environment & Forest and Ministry of Earth Science"
                Return "09"
            Case "External affairs and Overseas Indian affairs"
                Return "10"
            Case "Finance"
                Return "11"
            Case "Central Board of Direct Taxes"
                Return "12"
            Case "Central Board of Excise and Customs"
                Return "13"
            Case "Controller of Aid Accounts and Audit"
                Return "14"
            Case "Central Pension Accounting Office"
                Return "15"
            Case "Food Processing Industries"
                Return "16"
            Case "Health and Family Welfare"
                Return "17"
            Case "Home Affairs and development of North Eastern Region"
                Return "18"
            Case "Human Resource Development"
                Return "19"
            Case "Industry"
                Return "20"
            Case "Information and Broadcasting"
                Return "21"
            Case "Telecommunication and Information Technology"
                Return "22"
            Case "Labour"
                Return "23"
            Case "Law and Justice and Company Affairs"
                Return "24"
            Case "Personnel, Public Grievances and Pensions"
                Return "25"
            Case "Petroleum and Natural Gas"
                Return "26"
            Case "Planning, Statistics and Programme Implementation"
                Return "27"
            Case "Power"
                Return "28"
            Case "New and Renewable Energy"
                Return "29"
            Case "Rural Development and Panchayati Raj"
                Return "30"
            Case "Science and Technology"
                Return "31"
            Case "Space"
                Return "32"
            Case "Steel"
                Return "33"
            Case "Mines"
                Return "34"
            Case "Social Justice and Empowerment"
                Return "35"
            Case "Tribal Affairs"
                Return "36"
            Case "D/o of Commerce (Supply Division)"
                Return "37"
            Case "Shipping and Road Transport and Highways"
                Return "38"
            Case "Urban Development, Urban Employment and Povery Alleviation"
                Return "39"
            Case "Water Resources"
                Return "40"
            Case "President's Secretariat"
                Return "41"
            Case "Lok Sabha Secretariat"
                Return "42"
            Case "Rajya Sabha Secretariat"
                Return "43"
            Case "Election Commision"
                Return "44"
            Case " Andaman and Nicobar Islands Administration"
                Return "45"
            Case "Chandigarh Administration"
                Return "46"
            Case "Dadra and Nagar Haveli"
                Return "47"
            Case "Goa, Daman and Diu"
                Return "48"
            Case "Lakshwadeep"
                Return "49"
            Case "Pondicherry Administration"
                Return "50"
            Case "Pay and Account Officers (Audit)"
                Return "51"
            Case "Non-conventional energy sources"
                Return "52"
            Case "Government of NCT of Delhi"
                Return "53"
            Case "Others"
                Return "99"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Errors anywhere in the load jump to ErrHandler, which shows the message and resumes at
    ''' ExitHandler. That path also runs on normal completion, so blnFormLoad and blnFormChange are
    ''' always cleared when this handler ends.
    ''' </summary>
    Private Sub frmForm137_24G_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.BackColor = frmAssesseeIndex.BackColor
        Call Check24GTable("")
        Call Check24GDetailsTable("")
        Call Check24GRevisedTable("")

        blnFormLoad = True

        Me.MdiParent = MDIParent1

        ' F2 is bound to StartEditing on both grids, but only while the grid has focus
        ' (WhenFocused map).
        Dim b As InputMap = New InputMap()
        b = sprDDODetails.GetInputMap(InputMapMode.WhenFocused)
        b.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        b = sprDDODetailsRevised.GetInputMap(InputMapMode.WhenFocused)
        b.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' Sizes cascade from the MDI parent. A parent 1000 wide gives a tab of 970, groups of 950,
        ' and the two grids 930 inside the transfer-voucher group.
        tab24G.Width = MDIParent1.Width - 30
        grpAODetails.Width = tab24G.Width - 20
        grpPersonResponsible.Width = tab24G.Width - 20
        grpTypeOfStatement.Width = tab24G.Width - 20
        grpCategoryOfDeductor.Width = tab24G.Width - 20
        grpVer.Width = tab24G.Width - 20
        grpTransferVoucherDetails.Width = tab24G.Width - 20
        sprDDODetails.Width = grpTransferVoucherDetails.Width - 20
        sprDDODetailsRevised.Width = grpTransferVoucherDetails.Width - 20
        grpStatementSummary.Width = tab24G.Width - 20
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' The date is written as dd/MM/yyyy, matching the masked box's day-first layout.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCreateFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOpenValidationUtility.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab24G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab24G.BackgroundImageLayout = ImageLayout.Stretch

        Call FillDeductorInfo()
        Call FillTDSAuthority()

        ' Filling deductor and authority data may raise change events, so blnFormChange is reset
        ' to keep load-time filling from counting as a user edit.
        blnFormChange = False

        lblFY.Text = frmAssesseeIndex.cboFY.Text

        ' When the form is opened directly (blnDirectLoad True), the month and return-type
        ' defaults are skipped and the existing selections are kept.
        If blnDirectLoad = False Then
            cboMonth.SelectedIndex = 0
        End If

        blnFormChange = False

        ' blnFormLoad is cleared before the return type is set, so that combo's change event runs
        ' as a post-load change, while the month above was set with the flag still True.
        blnFormLoad = False
        If blnDirectLoad = False Then
            cboReturnType.SelectedIndex = 0
        End If
        blnFormChange = False

        Me.Text = Me.Text & "- " & strAssesseeName
ExitHandler:
        blnFormLoad = False
        blnFormChange = False
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm137_24G : Form_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' The Advance event signals navigation past the grid edge. When it is moving forward, one row
    ''' is appended so data entry can continue below the last row.
    ''' </summary>
    Private Sub sprDDODetails_Advance(sender As Object, e As AdvanceEventArgs) Handles sprDDODetails.Advance
        If e.AdvanceNext = True Then
            sprDDODetails_Sheet1.RowCount = sprDDODetails_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Recomputes only the total for the edited column (14 for TDS reported, 15 for remitted) and
    ''' merely reformats the other one. Header or whole-sheet events report -1 and are ignored.
    ''' </summary>
    Private Sub sprDDODetails_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprDDODetails_Sheet1.CellChanged
        Dim lngRowCount As Long

        If e.Row = -1 Or e.Column = -1 Then Exit Sub

        If e.Column = 14 Then
            txtTotalTDSReported.Text = ""

            ' Sums by reading the box back with Val each pass. Blank or non-numeric cells count as
            ' 0, so rows of 100.5 and 200 give 300.5.
            For lngRowCount = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                txtTotalTDSReported.Text = Val(txtTotalTDSReported.Text) + Val(sprDDODetails_Sheet1.Cells(lngRowCount, 14).Value)
            Next lngRowCount
        End If

        If e.Column = 15 Then
            txtTotalTDSRemitted.Text = ""

            For lngRowCount = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                txtTotalTDSRemitted.Text = Val(txtTotalTDSRemitted.Text) + Val(sprDDODetails_Sheet1.Cells(lngRowCount, 15).Value)
            Next lngRowCount
        End If

        txtNoOfItem5.Text = sprDDODetails_Sheet1.NonEmptyRowCount
        ' FormatNumber gives two decimals with no digit grouping, so 300.5 becomes "300.50" and
        ' 1234.5 becomes "1234.50". Because no separators are inserted, a later Val on this text
        ' still reads the full number.
        txtTotalTDSReported.Text = FormatNumber(Val(txtTotalTDSReported.Text), 2, True, False, False)
        txtTotalTDSRemitted.Text = FormatNumber(Val(txtTotalTDSRemitted.Text), 2, True, False, False)
    End Sub

    ''' <summary>
    ''' Tallies the action text in column 1 of the original grid. Cell text other than exactly
    ''' "Add", "Update" or "Delete" is not counted.
    ''' </summary>
    Private Sub CalculateAddUpdateDeleteDDO()
        Dim lngRowCount, lngUpdateCount, lngDeleteCount, lngAddCount As Long
        lngAddCount = 0
        lngDeleteCount = 0
        lngUpdateCount = 0

        For lngRowCount = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
            Select Case sprDDODetails_Sheet1.Cells(lngRowCount, 1).Text
                Case "Add"
                    lngAddCount += 1
                Case "Update"
                    lngUpdateCount += 1
                Case "Delete"
                    lngDeleteCount += 1
            End Select
        Next lngRowCount
        txtDDOAdded.Text = lngAddCount.ToString
        txtDDODeleted.Text = lngDeleteCount.ToString
        txtDDOUpdated.Text = lngUpdateCount.ToString

    End Sub

    ''' <summary>
    ''' Counts only rows whose column 1 is filled and is not "Delete", and then tallies the action
    ''' in column 11. A row marked "Delete" in column 11 but not in column 1 is still counted as
    ''' deleted. The result goes to the same three boxes as CalculateAddUpdateDeleteDDO.
    ''' </summary>
    Private Sub CalculateAddUpdateDeleteDDORevised()
        Dim lngRowCount, lngUpdateCount, lngDeleteCount, lngAddCount As Long

        lngAddCount = 0
        lngDeleteCount = 0
        lngUpdateCount = 0

        For lngRowCount = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
            If sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 1).Text <> "" And Not sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 1).Text = "Delete" Then
                Select Case sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 11).Text
                    Case "Add"
                        lngAddCount += 1
                    Case "Update"
                        lngUpdateCount += 1
                    Case "Delete"
                        lngDeleteCount += 1
                End Select
            End If
        Next lngRowCount
        txtDDOAdded.Text = lngAddCount.ToString
        txtDDODeleted.Text = lngDeleteCount.ToString
        txtDDOUpdated.Text = lngUpdateCount.ToString
    End Sub

    Private Sub cboCorrectionType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCorrectionType.SelectedIndexChanged
        Dim lngRowCount As Long

        ' Only a correction type whose text starts with "M" makes the revised grid editable. Rows
        ' are locked per row first, and then counters and totals are recomputed from the revised
        ' grid, replacing any values from the original grid. Any other choice leaves the grid
        ' read-only and the boxes untouched.
        If Microsoft.VisualBasic.Left(cboCorrectionType.Text, 1) = "M" Then
            sprDDODetailsRevised_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
            For lngRowCount = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
                Call LockColumnForUpdationMode(lngRowCount, True)
            Next lngRowCount
            Call CalculateAddUpdateDeleteDDORevised()
            Call CountDistinctDDO()

            Call CalculateTotalTDS()
        Else
            sprDDODetailsRevised_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        End If
    End Sub

    ''' <summary>
    ''' Totals the revised grid's columns 22 (reported) and 25 (remitted) over rows with a non-empty
    ''' column 1, and counts those rows as the item number. Unlike the revised Add/Update/Delete
    ''' count, rows whose column 1 is "Delete" are included. For example, two filled rows with 50
    ''' and 25 in column 22 give 2 items and "75.00".
    ''' </summary>
    Private Sub CalculateTotalTDS()
        Dim lngRowCount, lngDDOCount As Long

        lngDDOCount = 0
        txtTotalTDSReported.Text = ""
        txtTotalTDSRemitted.Text = ""
        For lngRowCount = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1

            If sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 1).Text <> "" Then
                lngDDOCount += 1
                txtTotalTDSReported.Text = Val(txtTotalTDSReported.Text) + Val(sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 22).Value)
                txtTotalTDSRemitted.Text = Val(txtTotalTDSRemitted.Text) + Val(sprDDODetailsRevised_Sheet1.Cells(lngRowCount, 25).Value)
            End If
        Next
        txtNoOfItem5.Text = lngDDOCount
        txtTotalTDSReported.Text = FormatNumber(Val(txtTotalTDSReported.Text), 2, True, False, False)
        txtTotalTDSRemitted.Text = FormatNumber(Val(txtTotalTDSRemitted.Text), 2, True, False, False)
    End Sub

End Class
