''' <summary>
''' A print-settings dialog that lists installed printers, loads the chosen printer's paper sizes
''' and default page settings, and lets the user edit a spreadsheet preview before printing. Loading
''' fills the printer list, and selecting the default printer fires the printer handler, which binds
''' the paper list and fills the width, height and orientation fields. Picking a paper size then
''' copies that row's width and height into the text boxes. The shared blnCancelprinting flag is
''' reset on each activation and set only by the cancel button. Toolbar buttons restyle the active
''' cell's font, and the context menu inserts or removes preview rows.
''' </summary>
Public Class frmSheetPrintSettings
    Private Shared m_FormDefInstance As frmSheetPrintSettings
    Private Shared m_InitializingDefInstance As Boolean

    Public Shared Property DefInstance() As frmSheetPrintSettings
        Get
            ' Builds a new form when none exists or the last one was disposed after closing, so
            ' each access returns a usable instance; m_InitializingDefInstance is True only while
            ' the constructor runs.
            If m_FormDefInstance Is Nothing OrElse m_FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_FormDefInstance = New frmSheetPrintSettings()
                m_InitializingDefInstance = False
            End If
            Return m_FormDefInstance
        End Get
        Set(ByVal Value As frmSheetPrintSettings)
            m_FormDefInstance = Value
        End Set
    End Property

    Private Sub FillPaperCombo()
        ' Any failure, such as a printer query error, shows the description in a message box and
        ' then leaves through L0.
        On Error GoTo L1

        Dim i As Integer
        Dim defPrinter As Integer = -1

        Dim pset As New System.Drawing.Printing.PrinterSettings

        For Each sPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            pset.PrinterName = sPrinter
            cboPrinter.Items.Add(sPrinter)
            If pset.IsDefaultPrinter = True Then
                ' Count - 1 is the index of the printer just added, so the default printer's
                ' position is recorded.
                defPrinter = cboPrinter.Items.Count - 1
            End If
        Next

        ' Setting the index fires cboPrinter_SelectedIndexChanged, which loads the paper sizes. If
        ' no printer is the default, nothing is selected and the paper list stays empty until the
        ' user chooses one.
        cboPrinter.SelectedIndex = IIf(defPrinter >= 0, defPrinter, -1)

L0:     Exit Sub
L1:
        MsgBox("frmSheetPrintSettingsS - FillPaperCombo : " & Err.Description)
        Resume L0
    End Sub
    Private Sub frmSheetPrintSettings_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Clears any earlier cancel each time the dialog becomes active, so closing with OK leaves
        ' the flag False.
        blnCancelprinting = False
    End Sub
    Private Sub frmSheetPrintSettings_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.BackColor = frmAssesseeIndex.BackColor
        cmdOk.BackgroundImageLayout = ImageLayout.Stretch
        btnPrintCancel.BackgroundImageLayout = ImageLayout.Stretch
        FillPaperCombo()
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()

    End Sub

    Private Sub cboPrinter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        If cboPrinter.SelectedIndex = -1 Then Exit Sub
        Dim dtPaperSize As New DataTable
        Dim dcColumn As New DataColumn
        Dim drRow As DataRow


        dcColumn = New DataColumn("PaperName")
        dtPaperSize.Columns.Add(dcColumn)

        dcColumn = New DataColumn("Width")
        dtPaperSize.Columns.Add(dcColumn)

        dcColumn = New DataColumn("Height")
        dtPaperSize.Columns.Add(dcColumn)

        ' DataSource must be released before Items.Clear, because a bound combo box does not allow
        ' its Items to be changed.
        Me.cboPaperSize.DataSource = Nothing
        Me.cboPaperSize.Items.Clear()
        Me.cboPaperSize.DropDownStyle = ComboBoxStyle.DropDownList

        Dim vprint As New System.Drawing.Printing.PrinterSettings

        vprint.PrinterName = Me.cboPrinter.Text

        ' Width and height are stored as text in hundredths of an inch, so Letter, for example,
        ' becomes "850" and "1100".
        For Each ps As Printing.PaperSize In vprint.PaperSizes
            drRow = dtPaperSize.NewRow()
            drRow(0) = ps.PaperName
            drRow(1) = CStr(ps.Width)
            drRow(2) = CStr(ps.Height)

            dtPaperSize.Rows.Add(drRow)
        Next


        ' Binding fires cboPaperSize_SelectedIndexChanged, which copies the first row's width and
        ' height into the text boxes.
        Me.cboPaperSize.DataSource = dtPaperSize
        Me.cboPaperSize.DisplayMember = dtPaperSize.Columns(0).ColumnName

        Dim pst As New Printing.PageSettings
        Dim psp As New Printing.PaperSize

        Me.optLandScape.Checked = False
        Me.optPotrate.Checked = False


        pst = vprint.DefaultPageSettings
        psp = pst.PaperSize

        ' Matching the default paper name selects that row. The next two lines set the size
        ' directly, so the fields show the printer default even when no name matches.
        Me.cboPaperSize.Text = psp.PaperName
        Me.txtPaperWidth.Text = psp.Width
        Me.txtPaperHeight.Text = psp.Height
        If pst.Landscape = True Then
            Me.optLandScape.Checked = True
        Else
            Me.optPotrate.Checked = True
        End If

    End Sub

    Private Sub btnPrintCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintCancel.Click
        blnCancelprinting = True
        Me.Close()
    End Sub

    Private Sub cmdOk_Click1(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cboPaperSize_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPaperSize.SelectedIndexChanged
        On Error Resume Next

        If Me.cboPaperSize.SelectedIndex = -1 Then Exit Sub
        ' Each item is a row of dtPaperSize, so Item(1) is Width and Item(2) is Height. On Error
        ' Resume Next skips any failure while the items change during binding.
        Me.txtPaperWidth.Text = Me.cboPaperSize.Items(Me.cboPaperSize.SelectedIndex).Item(1)
        Me.txtPaperHeight.Text = Me.cboPaperSize.Items(Me.cboPaperSize.SelectedIndex).Item(2)
    End Sub

    Private Sub btnBold_Click(sender As System.Object, e As System.EventArgs) Handles btnBold.Click
        Dim lRow As Integer
        Dim lCol As Integer

        lRow = Me.sprPreview.ActiveSheet.ActiveRowIndex
        lCol = Me.sprPreview.ActiveSheet.ActiveColumnIndex
        ' Val returns 0 for non-numeric text such as "abc", which stops the change, and "12pt"
        ' gives 12.
        If Val(Me.cboFontSize.Text) <= 0 Then Exit Sub
        ' The new font carries only the bold style, so any italic or underline already on the cell
        ' is replaced. The same holds for the italic and underline buttons below.
        Me.sprPreview.ActiveSheet.Cells.Get(lRow, lCol).Font = New Font(Me.cboFontList.Text, Val(Me.cboFontSize.Text), FontStyle.Bold, GraphicsUnit.Point, 0)

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim lRow As Integer
        Dim lCol As Integer

        lRow = Me.sprPreview.ActiveSheet.ActiveRowIndex
        lCol = Me.sprPreview.ActiveSheet.ActiveColumnIndex
        If Val(Me.cboFontSize.Text) <= 0 Then Exit Sub
        Me.sprPreview.ActiveSheet.Cells.Get(lRow, lCol).Font = New Font(Me.cboFontList.Text, Val(Me.cboFontSize.Text), FontStyle.Italic, GraphicsUnit.Point, 0)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim lRow As Integer
        Dim lCol As Integer

        lRow = Me.sprPreview.ActiveSheet.ActiveRowIndex
        lCol = Me.sprPreview.ActiveSheet.ActiveColumnIndex
        If Val(Me.cboFontSize.Text) <= 0 Then Exit Sub
        Me.sprPreview.ActiveSheet.Cells.Get(lRow, lCol).Font = New Font(Me.cboFontList.Text, Val(Me.cboFontSize.Text), FontStyle.Underline, GraphicsUnit.Point, 0)

    End Sub


    Public Sub ShowCustomizePreview(sprActiveControl As Control)


    End Sub

    Private Sub btnAdvancedSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnAdvancedSettings.Click

    End Sub

    Private Sub InsertRowsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InsertRowsToolStripMenuItem.Click
        Dim lRow As Integer
        lRow = sprPreview.ActiveSheet.ActiveRowIndex
        ' The blank row goes in at the active index, and the active row moves down.
        sprPreview.ActiveSheet.Rows.Add(lRow, 1)

        ' The new row becomes one cell spanning every column, holding wrapped, multiline text with
        ' white borders.
        sprPreview.ActiveSheet.Cells(lRow, 0).ColumnSpan = sprPreview.ActiveSheet.ColumnCount

        Dim ct As New FarPoint.Win.Spread.CellType.TextCellType
        ct.Multiline = True
        sprPreview.ActiveSheet.Rows(lRow).CellType = ct
        Dim bWhite As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(Color.White)
        sprPreview.ActiveSheet.Rows(lRow).Border = bWhite

    End Sub

    Private Sub sprPreview_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprPreview.EditChange
        ' Grows or shrinks the edited row to fit its text while typing, which lets the inserted
        ' multiline rows expand.
        sprPreview.ActiveSheet.Rows(e.Row).Height = sprPreview.ActiveSheet.GetPreferredRowHeight(e.Row)

    End Sub

    Private Sub DeleteRowsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeleteRowsToolStripMenuItem.Click
        Dim lRow As Integer
        lRow = sprPreview.ActiveSheet.ActiveRowIndex
        ' Removes only the active row.
        sprPreview.ActiveSheet.RemoveRows(lRow, 1)
    End Sub
End Class
