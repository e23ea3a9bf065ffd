' Stand-in for FarPoint Spread for WinForms 3.0, written from the project's callers: the grid control.
' It paints the active sheet, lets the user move, select, type into and pick from cells by their cell
' type, and raises the events that the forms handle.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread
    <DesignerCategory("Code")>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _sheets As SheetViewCollection
        Private _activeSheetIndex As Integer
        Private ReadOnly vScroll As New VScrollBar
        Private ReadOnly hScroll As New HScrollBar
        Private topRow, leftCol As Integer
        Private ReadOnly inputMaps As New Dictionary(Of InputMapMode, InputMap)
        Private editor As Control
        Private editType As BaseCellType
        Private editSheet As SheetView
        Private editRow, editCol As Integer
        Private editOriginal As Object
        Private loadingEditor As Boolean
        Private anchorRow, anchorCol As Integer
        Private resizeCol As Integer = -1
        Private resizeStart As Integer
        Private initializing As Boolean

        Public Event Advance As AdvanceEventHandler
        Public Event CellClick As CellClickEventHandler
        Public Event CellDoubleClick As CellClickEventHandler
        Public Event ComboCloseUp As EditorNotifyEventHandler
        Public Event ComboSelChange As EditorNotifyEventHandler
        Public Event EditChange As EditorNotifyEventHandler
        Public Event ButtonClicked As EditorNotifyEventHandler
        Public Event Change As ChangeEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event ClipboardPasting As ClipboardPastingEventHandler
        Public Event AutoFilteredColumn As AutoFilteredColumnEventHandler
        Public Event EnterCell As EnterCellEventHandler
        Public Event LeaveCell As LeaveCellEventHandler
        Public Event ColumnWidthChanged As ColumnWidthChangedEventHandler

        Public Sub New()
            _sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable Or ControlStyles.SupportsTransparentBackColor, True)
            BackColor = SystemColors.Window
            vScroll.Dock = DockStyle.Right
            hScroll.Dock = DockStyle.Bottom
            Controls.Add(vScroll)
            Controls.Add(hScroll)
            AddHandler vScroll.Scroll, Sub(s, e)
                                           topRow = Math.Max(FrozenRows, e.NewValue) : PlaceEditor() : Invalidate()
                                       End Sub
            AddHandler hScroll.Scroll, Sub(s, e)
                                           leftCol = Math.Max(FrozenCols, e.NewValue) : PlaceEditor() : Invalidate()
                                       End Sub
            ' F2 is the only key put in the default maps, and HandleKey looks at the maps only for
            ' StartEditing. Arrows, Tab, Enter, paging and clipboard keys are wired in directly,
            ' so putting another action in a map changes nothing here. In Spread the default maps
            ' hold all of these keys, and the grid does whatever action a map gives.
            Dim map As New InputMap
            map.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
            inputMaps(InputMapMode.WhenFocused) = map
            inputMaps(InputMapMode.WhenAncestorOfFocused) = New InputMap
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
            UpdateScrollBars()
            Invalidate()
        End Sub

        ' ---------------------------------------------------------------- properties the designers set
        Public Property About As String = "3.0"
        ''' <summary>
        ''' Of the properties in this block, this class reads only the two scroll bar policies,
        ''' ButtonDrawMode, EditModeReplace and BorderStyle; the rest are only kept. Unlike Spread,
        ''' this control shows no text or scroll tips, visual styles, drag fill or sheet tab strip,
        ''' so a user cannot switch sheets from the grid. Text typed with a leading = is never taken
        ''' as a formula, even when AllowUserFormulas is True.
        ''' </summary>
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy = ScrollBarPolicy.AsNeeded
        Public Property TextTipAppearance As New TipAppearance
        Public Property TextTipPolicy As TextTipPolicy = TextTipPolicy.Off
        Public Property ScrollTipPolicy As ScrollTipPolicy = ScrollTipPolicy.Off
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy = ScrollBarTrackPolicy.Off
        Public Property VisualStyles As FarPoint.Win.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Public Property ButtonDrawMode As ButtonDrawModes = ButtonDrawModes.Always
        Public Property EditModeReplace As Boolean
        Public Property RetainSelectionBlock As Boolean = True
        Public ReadOnly Property NamedStyles As New NamedStyleCollection
        Public Property ClipboardOptions As ClipboardOptions = ClipboardOptions.AllHeaders
        Public Property RowSplitBoxAlignment As SplitBoxAlignment = SplitBoxAlignment.Leading
        Public Property SelectionBlockOptions As SelectionBlockOptions = SelectionBlockOptions.Cells Or SelectionBlockOptions.Rows Or SelectionBlockOptions.Columns Or SelectionBlockOptions.Sheet
        Public Property BorderStyle As BorderStyle = BorderStyle.Fixed3D
        Public Property MoveActiveOnFocus As Boolean = True
        Public Property AllowUserFormulas As Boolean
        Public Property AllowDragFill As Boolean
        Public Property TabStripRatio As Double = 0.5

        ''' <summary>Binds the first sheet.</summary>
        Public Property DataSource As Object
            Get
                Return If(_sheets.Count > 0, _sheets(0).DataSource, Nothing)
            End Get
            Set(v As Object)
                If _sheets.Count = 0 Then _sheets.Add(New SheetView)
                _sheets(0).DataSource = v
                UpdateScrollBars()
            End Set
        End Property

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property
        Public Property ActiveSheetIndex As Integer
            Get
                Return _activeSheetIndex
            End Get
            Set(v As Integer)
                StopEditing(True)
                _activeSheetIndex = v
                topRow = 0 : leftCol = 0
                UpdateScrollBars()
                Invalidate()
            End Set
        End Property
        Public Property ActiveSheet As SheetView
            Get
                If _sheets.Count = 0 Then Return Nothing
                Return _sheets(Math.Max(0, Math.Min(_activeSheetIndex, _sheets.Count - 1)))
            End Get
            Set(v As SheetView)
                Dim i = _sheets.IndexOf(v)
                If i >= 0 Then ActiveSheetIndex = i
            End Set
        End Property

        Public Function GetInputMap(mode As InputMapMode) As InputMap
            Return inputMaps(mode)
        End Function

        ' ---------------------------------------------------------------- viewports and printing
        Public Sub SetActiveViewport(sheetIndex As Integer, rowViewport As Integer, columnViewport As Integer)
            ' All three arguments are ignored; this control has a single viewport and only
            ' repaints, whereas Spread makes the given viewport active.
            Invalidate()
        End Sub
        Public Sub SetViewportLeftColumn(sheetIndex As Integer, columnViewport As Integer, column As Integer)
            If sheetIndex = _activeSheetIndex Then leftCol = Math.Max(FrozenCols, column) : UpdateScrollBars() : PlaceEditor() : Invalidate()
        End Sub
        Public Sub SetViewportTopRow(sheetIndex As Integer, rowViewport As Integer, row As Integer)
            If sheetIndex = _activeSheetIndex Then topRow = Math.Max(FrozenRows, row) : UpdateScrollBars() : PlaceEditor() : Invalidate()
        End Sub

        ''' <summary>Prints a sheet's non-empty rows as a plain table, as its PrintInfo asks.</summary>
        Public Sub PrintSheet(sheetIndex As Integer)
            If sheetIndex < 0 OrElse sheetIndex >= _sheets.Count Then Return
            StopEditing(True)
            Dim sheet = _sheets(sheetIndex)
            Using doc As New System.Drawing.Printing.PrintDocument
                Dim info = sheet.PrintInfo
                doc.DocumentName = If(info.JobName, sheet.SheetName)
                If info.Orientation = PrintOrientation.Landscape Then doc.DefaultPageSettings.Landscape = True
                If info.PaperSize IsNot Nothing AndAlso info.PaperSize.Width > 0 AndAlso info.PaperSize.Height > 0 Then doc.DefaultPageSettings.PaperSize = info.PaperSize
                doc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(info.Margin.Left, info.Margin.Right, info.Margin.Top, info.Margin.Bottom)
                Dim nextRow = 0, page = 0
                AddHandler doc.BeginPrint, Sub(s, e)
                                               nextRow = 0 : page = 0
                                           End Sub
                AddHandler doc.PrintPage, Sub(s, e)
                                              ' pages before the first one asked for are laid out but not kept
                                              Do
                                                  page += 1
                                                  nextRow = PrintPage(sheet, e, nextRow, page)
                                              Loop While info.PrintType = PrintType.PageRange AndAlso page < info.PageStart AndAlso e.HasMorePages
                                              If info.PrintType = PrintType.PageRange AndAlso page >= info.PageEnd Then e.HasMorePages = False
                                          End Sub
                Try
                    If info.Preview Then
                        Using dlg As New PrintPreviewDialog With {.Document = doc}
                            dlg.ShowDialog(FindForm())
                        End Using
                    Else
                        If info.ShowPrintDialog Then
                            Using pd As New PrintDialog With {.Document = doc}
                                If pd.ShowDialog(FindForm()) <> DialogResult.OK Then Return
                            End Using
                        End If
                        doc.Print()
                    End If
                Catch ex As Exception When TypeOf ex Is System.Drawing.Printing.InvalidPrinterException OrElse TypeOf ex Is InvalidOperationException
                End Try
            End Using
        End Sub
        Private Shared Function HeaderText(s As String, page As Integer) As String
            ' The /c, /l and /r codes are removed, so every header and footer is drawn from the
            ' left margin. In Spread these codes place the text that follows centred, left or
            ' right.
            Return s.Replace("/c", "").Replace("/l", "").Replace("/r", "").Replace("/n", vbCrLf).Replace("/p", page.ToString())
        End Function
        Private Function PrintPage(sheet As SheetView, e As System.Drawing.Printing.PrintPageEventArgs, firstRow As Integer, page As Integer) As Integer
            Dim g = e.Graphics
            Dim x0 = e.MarginBounds.Left, y = e.MarginBounds.Top
            ' Pages hold only the column labels and the cell text, in plain grey boxes. Cell
            ' colours, fonts, borders and cell-type drawing are left out, while Spread prints
            ' cells with their styles.
            Dim cols = Enumerable.Range(0, sheet.ColumnCount).Where(Function(c) sheet.Data.ColList(c).Visible).ToList()
            Dim total = cols.Sum(Function(c) sheet.Data.ColumnWidth(c))
            Dim scale = If(total > e.MarginBounds.Width, e.MarginBounds.Width / total, 1.0F)
            Dim f = Font
            Dim rh = CInt(f.GetHeight(g) + 6)
            If Not String.IsNullOrEmpty(sheet.PrintInfo.Header) Then
                Dim h = HeaderText(sheet.PrintInfo.Header, page)
                g.DrawString(h, f, Brushes.Black, x0, y)
                y += CInt(g.MeasureString(h, f).Height) + 4
            End If
            If Not String.IsNullOrEmpty(sheet.PrintInfo.Footer) Then g.DrawString(HeaderText(sheet.PrintInfo.Footer, page), f, Brushes.Black, x0, e.MarginBounds.Bottom + 2)
            Dim x = x0
            For Each c In cols
                Dim w = CInt(sheet.Data.ColumnWidth(c) * scale)
                Dim rc As New Rectangle(x, y, w, rh)
                g.FillRectangle(SystemBrushes.Control, rc) : g.DrawRectangle(Pens.Gray, rc)
                TextRenderer.DrawText(g, sheet.ColumnLabel(c), f, rc, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                x += w
            Next
            y += rh
            Dim last = sheet.NonEmptyRowCount
            Dim r = firstRow
            While r < last AndAlso y + rh <= e.MarginBounds.Bottom
                If sheet.Data.RowList(r).Visible AndAlso Not sheet.Data.RowList(r).FilteredOut Then
                    x = x0
                    For Each c In cols
                        Dim w = CInt(sheet.Data.ColumnWidth(c) * scale)
                        Dim rc As New Rectangle(x, y, w, rh)
                        g.DrawRectangle(Pens.LightGray, rc)
                        TextRenderer.DrawText(g, sheet.Cells(r, c).Text, f, rc, Color.Black, AlignFlags(sheet, r, c) Or TextFormatFlags.EndEllipsis)
                        x += w
                    Next
                    y += rh
                End If
                r += 1
            End While
            e.HasMorePages = r < last
            Return r
        End Function

        ''' <summary>Looks for text in a block of cells, row by row; gives the first cell found.</summary>
        Public Function Search(sheetIndex As Integer, searchString As String, matchCase As Boolean, exactMatch As Boolean,
                               useRegularExpressions As Boolean, searchNotes As Boolean, searchCells As Boolean,
                               searchColumnHeaders As Boolean, searchRowHeaders As Boolean, searchTags As Boolean,
                               startRowIndex As Integer, startColumnIndex As Integer, endRowIndex As Integer, endColumnIndex As Integer,
                               ByRef foundRowIndex As Integer, ByRef foundColumnIndex As Integer) As SearchFoundFlags
            foundRowIndex = -1 : foundColumnIndex = -1
            If sheetIndex < 0 OrElse sheetIndex >= _sheets.Count OrElse searchString Is Nothing Then Return SearchFoundFlags.None
            Dim sheet = _sheets(sheetIndex)
            Dim cmp = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim test = Function(t As String) As Boolean
                           If t Is Nothing Then Return False
                           If useRegularExpressions Then Return System.Text.RegularExpressions.Regex.IsMatch(t, searchString, If(matchCase, System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                           If exactMatch Then Return String.Equals(t, searchString, cmp)
                           Return t.IndexOf(searchString, cmp) >= 0
                       End Function
            ' searchColumnHeaders and searchRowHeaders are ignored, so header text is never
            ' matched and only data cells are searched. Spread also searches the headers when
            ' these are True.
            For r = Math.Max(0, startRowIndex) To Math.Min(endRowIndex, sheet.RowCount - 1)
                For c = Math.Max(0, startColumnIndex) To Math.Min(endColumnIndex, sheet.ColumnCount - 1)
                    Dim cell = sheet.Cells(r, c)
                    Dim flag = SearchFoundFlags.None
                    If searchCells AndAlso test(cell.Text) Then
                        flag = SearchFoundFlags.CellText
                    ElseIf searchNotes AndAlso test(cell.Note) Then
                        flag = SearchFoundFlags.CellNote
                    ElseIf searchTags AndAlso cell.Tag IsNot Nothing AndAlso test(cell.Tag.ToString()) Then
                        flag = SearchFoundFlags.CellTag
                    End If
                    If flag <> SearchFoundFlags.None Then
                        foundRowIndex = r : foundColumnIndex = c
                        Return flag
                    End If
                Next
            Next
            Return SearchFoundFlags.None
        End Function

        ''' <summary>Reads an Excel workbook into the sheets: one sheet per worksheet, values only.</summary>
        Public Function OpenExcel(fileName As String) As Boolean
            Return OpenExcel(fileName, FarPoint.Excel.ExcelOpenFlags.NoFlagsSet)
        End Function
        Public Function OpenExcel(fileName As String, flags As FarPoint.Excel.ExcelOpenFlags) As Boolean
            StopEditing(False)
            Dim ok = FarPoint.Excel.ExcelReader.Open(Me, fileName, flags)
            topRow = 0 : leftCol = 0
            UpdateScrollBars()
            Invalidate()
            Return ok
        End Function

        ' ---------------------------------------------------------------- layout
        Private ReadOnly Property Sheet As SheetView
            Get
                Return ActiveSheet
            End Get
        End Property
        Private ReadOnly Property FrozenRows As Integer
            Get
                Return If(Sheet Is Nothing, 0, Math.Min(Sheet.FrozenRowCount, Sheet.RowCount))
            End Get
        End Property
        Private ReadOnly Property FrozenCols As Integer
            Get
                Return If(Sheet Is Nothing, 0, Math.Min(Sheet.FrozenColumnCount, Sheet.ColumnCount))
            End Get
        End Property
        Private ReadOnly Property HeaderHeight As Integer
            Get
                Dim s = Sheet
                If s Is Nothing OrElse Not s.ColumnHeader.Visible Then Return 0
                Dim h = 0
                For r = 0 To s.ColumnHeader.Store.RowCount - 1 : h += CInt(s.ColumnHeader.Store.RowHeight(r)) : Next
                Return h
            End Get
        End Property
        Private ReadOnly Property HeaderWidth As Integer
            Get
                Dim s = Sheet
                If s Is Nothing OrElse Not s.RowHeader.Visible Then Return 0
                Dim w = 0
                For c = 0 To s.RowHeader.Store.ColumnCount - 1 : w += CInt(s.RowHeader.Store.ColumnWidth(c)) : Next
                Return w
            End Get
        End Property
        Private Function RowShown(s As SheetView, r As Integer) As Boolean
            Dim a = s.Data.RowAt(r)
            Return a IsNot Nothing AndAlso a.Visible AndAlso Not a.FilteredOut AndAlso a.Size <> 0
        End Function
        Private Function ColShown(s As SheetView, c As Integer) As Boolean
            Dim a = s.Data.ColAt(c)
            Return a IsNot Nothing AndAlso a.Visible AndAlso s.Data.ColumnWidth(c) > 0
        End Function
        Private ReadOnly Property DataArea As Rectangle
            Get
                Dim w = ClientSize.Width - If(vScroll.Visible, vScroll.Width, 0)
                Dim h = ClientSize.Height - If(hScroll.Visible, hScroll.Height, 0)
                Return New Rectangle(HeaderWidth, HeaderHeight, Math.Max(0, w - HeaderWidth), Math.Max(0, h - HeaderHeight))
            End Get
        End Property

        ''' <summary>The rows on screen with their top and height: frozen rows first, then from the top row.</summary>
        Private Function VisibleRows() As List(Of Tuple(Of Integer, Integer, Integer))
            Dim list As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim s = Sheet
            If s Is Nothing Then Return list
            Dim area = DataArea
            Dim y = area.Top
            Dim rows = Enumerable.Range(0, FrozenRows).Concat(Enumerable.Range(Math.Max(topRow, FrozenRows), Math.Max(0, s.RowCount - Math.Max(topRow, FrozenRows))))
            For Each r In rows
                If y >= area.Bottom Then Exit For
                If Not RowShown(s, r) Then Continue For
                Dim h = CInt(s.Data.RowHeight(r))
                list.Add(Tuple.Create(r, y, h))
                y += h
            Next
            Return list
        End Function
        Private Function VisibleCols() As List(Of Tuple(Of Integer, Integer, Integer))
            Dim list As New List(Of Tuple(Of Integer, Integer, Integer))
            Dim s = Sheet
            If s Is Nothing Then Return list
            Dim area = DataArea
            Dim x = area.Left
            Dim cols = Enumerable.Range(0, FrozenCols).Concat(Enumerable.Range(Math.Max(leftCol, FrozenCols), Math.Max(0, s.ColumnCount - Math.Max(leftCol, FrozenCols))))
            For Each c In cols
                If x >= area.Right Then Exit For
                If Not ColShown(s, c) Then Continue For
                Dim w = CInt(s.Data.ColumnWidth(c))
                list.Add(Tuple.Create(c, x, w))
                x += w
            Next
            Return list
        End Function

        Friend Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim s = Sheet
            Dim vr = VisibleRows().FirstOrDefault(Function(t) t.Item1 = r)
            Dim vc = VisibleCols().FirstOrDefault(Function(t) t.Item1 = c)
            If vr Is Nothing OrElse vc Is Nothing Then Return Rectangle.Empty
            Dim rect As New Rectangle(vc.Item2, vr.Item2, vc.Item3, vr.Item3)
            Dim d = s.Data.CellAt(r, c, False)
            If d IsNot Nothing AndAlso (d.RowSpan > 1 OrElse d.ColumnSpan > 1) Then
                For rr = r + 1 To Math.Min(s.RowCount, r + d.RowSpan) - 1
                    If RowShown(s, rr) Then rect.Height += CInt(s.Data.RowHeight(rr))
                Next
                For cc = c + 1 To Math.Min(s.ColumnCount, c + d.ColumnSpan) - 1
                    If ColShown(s, cc) Then rect.Width += CInt(s.Data.ColumnWidth(cc))
                Next
            End If
            Return rect
        End Function

        ''' <summary>The anchor cell of the span that covers a cell, or the cell itself.</summary>
        Private Function SpanAnchor(s As SheetView, r As Integer, c As Integer) As Point
            For rr = r To Math.Max(0, r - 50) Step -1
                Dim row = s.Data.RowAt(rr)
                If row?.Cells Is Nothing Then Continue For
                For Each p In row.Cells
                    Dim d = p.Value
                    If (d.RowSpan > 1 OrElse d.ColumnSpan > 1) AndAlso p.Key <= c AndAlso c < p.Key + d.ColumnSpan AndAlso rr + d.RowSpan > r Then
                        If rr <> r OrElse p.Key <> c Then Return New Point(p.Key, rr)
                    End If
                Next
            Next
            Return New Point(c, r)
        End Function

        Friend Sub EnsureVisible(r As Integer, c As Integer)
            Dim s = Sheet
            If s Is Nothing OrElse initializing Then Return
            If r >= FrozenRows AndAlso r < topRow Then topRow = r
            If c >= FrozenCols AndAlso c < leftCol Then leftCol = c
            Dim area = DataArea
            If r >= FrozenRows AndAlso area.Height > 0 Then
                Do
                    Dim hit = VisibleRows().FirstOrDefault(Function(t) t.Item1 = r)
                    If hit IsNot Nothing AndAlso hit.Item2 + hit.Item3 <= area.Bottom Then Exit Do
                    If topRow >= r OrElse topRow >= s.RowCount - 1 Then Exit Do
                    topRow += 1
                Loop
            End If
            If c >= FrozenCols AndAlso area.Width > 0 Then
                Do
                    Dim hit = VisibleCols().FirstOrDefault(Function(t) t.Item1 = c)
                    If hit IsNot Nothing AndAlso hit.Item2 + hit.Item3 <= area.Right Then Exit Do
                    If leftCol >= c OrElse leftCol >= s.ColumnCount - 1 Then Exit Do
                    leftCol += 1
                Loop
            End If
            UpdateScrollBars()
        End Sub

        Private Sub UpdateScrollBars()
            Dim s = Sheet
            If s Is Nothing Then vScroll.Visible = False : hScroll.Visible = False : Return
            topRow = Math.Max(FrozenRows, Math.Min(topRow, s.RowCount - 1))
            leftCol = Math.Max(FrozenCols, Math.Min(leftCol, s.ColumnCount - 1))
            Dim totalH = 0, totalW = 0
            For r = 0 To s.RowCount - 1
                If RowShown(s, r) Then totalH += CInt(s.Data.RowHeight(r))
                If totalH > 100000 Then Exit For
            Next
            For c = 0 To s.ColumnCount - 1
                If ColShown(s, c) Then totalW += CInt(s.Data.ColumnWidth(c))
            Next
            vScroll.Visible = VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso (totalH > ClientSize.Height - HeaderHeight - hScroll.Height OrElse topRow > FrozenRows))
            hScroll.Visible = HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                (HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso (totalW > ClientSize.Width - HeaderWidth - vScroll.Width OrElse leftCol > FrozenCols))
            vScroll.Minimum = FrozenRows : vScroll.Maximum = Math.Max(FrozenRows, s.RowCount - 1) : vScroll.LargeChange = Math.Max(1, VisibleRows().Count - 1)
            vScroll.Value = Math.Max(vScroll.Minimum, Math.Min(vScroll.Maximum, topRow))
            hScroll.Minimum = FrozenCols : hScroll.Maximum = Math.Max(FrozenCols, s.ColumnCount - 1) : hScroll.LargeChange = Math.Max(1, VisibleCols().Count - 1)
            hScroll.Value = Math.Max(hScroll.Minimum, Math.Min(hScroll.Maximum, leftCol))
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If Not initializing Then UpdateScrollBars() : PlaceEditor()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim s = Sheet
            If s Is Nothing Then Return
            If e.Delta < 0 Then
                ' no further down once the last shown row is on screen
                Dim last = NextVisibleRow(s, s.RowCount, -1)
                Dim vr = VisibleRows().FirstOrDefault(Function(x) x.Item1 = last)
                If last < 0 OrElse (vr IsNot Nothing AndAlso vr.Item2 + vr.Item3 <= DataArea.Bottom) Then Return
            End If
            topRow = Math.Max(FrozenRows, Math.Min(s.RowCount - 1, topRow - Math.Sign(e.Delta) * 3))
            UpdateScrollBars() : PlaceEditor() : Invalidate()
        End Sub

        ' ---------------------------------------------------------------- painting
        Private Shared Function AlignFlags(s As SheetView, r As Integer, c As Integer) As TextFormatFlags
            Dim f = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            Dim h = s.Data.EffHAlign(r, c)
            If h = CellHorizontalAlignment.General Then h = s.CellTypeAt(s.Data, r, c).DefaultAlignment
            If h = CellHorizontalAlignment.Left AndAlso TypeOf s.CellTypeAt(s.Data, r, c) Is GeneralCellType Then
                Dim v = s.GetValue(s.Data, r, c)
                If v IsNot Nothing AndAlso (TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Decimal OrElse TypeOf v Is Long OrElse TypeOf v Is Single) Then h = CellHorizontalAlignment.Right
            End If
            Select Case h
                Case CellHorizontalAlignment.Center : f = f Or TextFormatFlags.HorizontalCenter
                Case CellHorizontalAlignment.Right : f = f Or TextFormatFlags.Right
            End Select
            Select Case s.Data.EffVAlign(r, c)
                Case CellVerticalAlignment.Top : f = f Or TextFormatFlags.Top
                Case CellVerticalAlignment.Bottom : f = f Or TextFormatFlags.Bottom
                Case Else : f = f Or TextFormatFlags.VerticalCenter
            End Select
            Dim et = TryCast(s.CellTypeAt(s.Data, r, c), EditBaseCellType)
            If et IsNot Nothing AndAlso (et.WordWrap OrElse et.Multiline) Then f = (f And Not TextFormatFlags.SingleLine) Or TextFormatFlags.WordBreak
            Return f
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim s = Sheet
            g.Clear(If(BackColor.A = 0, SystemColors.Control, BackColor))
            If s Is Nothing Then Return
            If layoutDirty Then
                layoutDirty = False
                UpdateScrollBars()
                PlaceEditor()
            End If
            Dim area = DataArea
            Dim rows = VisibleRows(), cols = VisibleCols()
            Dim gray = s.GrayAreaBackColor
            If gray.A = 0 Then gray = BackColor
            If gray.A = 0 Then gray = If(Parent Is Nothing OrElse Parent.BackColor.A = 0, SystemColors.Control, Parent.BackColor)
            Using b As New SolidBrush(gray) : g.FillRectangle(b, New Rectangle(0, 0, ClientSize.Width, ClientSize.Height)) : End Using
            Dim columnHeaderBack = If(s.ColumnHeader.DefaultStyle.BackColor.A = 0, SystemColors.Control, s.ColumnHeader.DefaultStyle.BackColor)
            Dim covered As New HashSet(Of Long)
            For Each vr In rows
                For Each vc In cols
                    Dim d = s.Data.CellAt(vr.Item1, vc.Item1, False)
                    If d IsNot Nothing AndAlso (d.RowSpan > 1 OrElse d.ColumnSpan > 1) Then
                        For rr = vr.Item1 To vr.Item1 + d.RowSpan - 1
                            For cc = vc.Item1 To vc.Item1 + d.ColumnSpan - 1
                                If rr <> vr.Item1 OrElse cc <> vc.Item1 Then covered.Add(CLng(rr) << 20 Or cc)
                            Next
                        Next
                    End If
                Next
            Next
            Dim gridPen As New Pen(If(s.HorizontalGridLine.Color.A = 0, Color.Transparent, s.HorizontalGridLine.Color))
            Dim vGridPen As New Pen(If(s.VerticalGridLine.Color.A = 0, Color.Transparent, s.VerticalGridLine.Color))
            g.SetClip(area)
            For Each vr In rows
                For Each vc In cols
                    Dim r = vr.Item1, c = vc.Item1
                    If covered.Contains(CLng(r) << 20 Or c) Then Continue For
                    Dim rect = CellRect(r, c)
                    If rect.IsEmpty Then rect = New Rectangle(vc.Item2, vr.Item2, vc.Item3, vr.Item3)
                    PaintCell(g, s, r, c, rect)
                    If s.HorizontalGridLine.Type <> GridLineType.None Then g.DrawLine(gridPen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                    If s.VerticalGridLine.Type <> GridLineType.None Then g.DrawLine(vGridPen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                    Dim rowBorder = s.Data.RowAt(r)?.Border
                    If rowBorder IsNot Nothing Then rowBorder.Draw(g, rect)
                    Dim border = s.Data.CellAt(r, c, False)?.Border
                    If border IsNot Nothing Then border.Draw(g, rect)
                Next
            Next
            ' the active cell
            If Focused OrElse editor IsNot Nothing Then
                Dim a = CellRect(s.ActiveRowIndex, s.ActiveColumnIndex)
                If Not a.IsEmpty Then
                    Using p As New Pen(Color.Black, 2) : g.DrawRectangle(p, a.X + 1, a.Y + 1, a.Width - 3, a.Height - 3) : End Using
                End If
            End If
            g.ResetClip()
            gridPen.Dispose() : vGridPen.Dispose()
            ' column header
            If s.ColumnHeader.Visible Then
                Dim hs = s.ColumnHeader.Store
                Dim y = 0
                For hr = 0 To hs.RowCount - 1
                    Dim h = CInt(hs.RowHeight(hr))
                    Dim hcovered As New HashSet(Of Integer)
                    For Each vc In cols
                        Dim c = vc.Item1
                        If hcovered.Contains(c) Then Continue For
                        Dim rect As New Rectangle(vc.Item2, y, vc.Item3, h)
                        Dim d = hs.CellAt(hr, c, False)
                        If d IsNot Nothing AndAlso d.ColumnSpan > 1 Then
                            For cc = c + 1 To c + d.ColumnSpan - 1
                                hcovered.Add(cc)
                                If ColShown(s, cc) Then rect.Width += CInt(s.Data.ColumnWidth(cc))
                            Next
                        End If
                        If d IsNot Nothing AndAlso d.RowSpan > 1 Then
                            For rr = hr + 1 To Math.Min(hs.RowCount, hr + d.RowSpan) - 1 : rect.Height += CInt(hs.RowHeight(rr)) : Next
                        End If
                        If hr > 0 AndAlso IsCoveredVertically(hs, hr, c) Then Continue For
                        Dim text = If(hr = hs.RowCount - 1 AndAlso (d Is Nothing OrElse d.Value Is Nothing), s.AutoColumnText(c), s.GetText(hs, hr, c))
                        Dim back = If(hs.EffBackColor(hr, c).A = 0, columnHeaderBack, hs.EffBackColor(hr, c))
                        If s.IsAnyCellInColumnSelected(c) OrElse c = s.ActiveColumnIndex Then back = ControlPaint.Dark(back, 0.05F)
                        Using b As New SolidBrush(back) : g.FillRectangle(b, rect) : End Using
                        g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                        Dim fnt = If(hs.EffFont(hr, c), If(s.ColumnHeader.DefaultStyle.Font, Font))
                        Dim textRect = rect
                        If hr = hs.RowCount - 1 AndAlso s.Data.ColAt(c).AllowAutoFilter Then
                            textRect.Width -= 14
                            Dim fr As New Rectangle(rect.Right - 14, rect.Top + (rect.Height - 12) \ 2, 12, 12)
                            ControlPaint.DrawComboButton(g, fr, If(TryCast(s.RowFilter, DefaultRowFilter)?.GetFilterText(c) IsNot Nothing, ButtonState.Pushed, ButtonState.Flat))
                        End If
                        TextRenderer.DrawText(g, text, fnt, textRect, If(hs.EffForeColor(hr, c).A = 0, ForeColor, hs.EffForeColor(hr, c)),
                            TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis)
                    Next
                    y += h
                Next
            End If
            ' row header
            If s.RowHeader.Visible Then
                Dim hs = s.RowHeader.Store
                Dim rowHeaderBack = If(s.RowHeader.DefaultStyle.BackColor.A = 0, SystemColors.Control, s.RowHeader.DefaultStyle.BackColor)
                For Each vr In rows
                    Dim x = 0
                    For hc = 0 To hs.ColumnCount - 1
                        Dim w = CInt(hs.ColumnWidth(hc))
                        Dim rect As New Rectangle(x, vr.Item2, w, vr.Item3)
                        Dim back = rowHeaderBack
                        If s.IsAnyCellInRowSelected(vr.Item1) OrElse vr.Item1 = s.ActiveRowIndex Then back = ControlPaint.Dark(back, 0.05F)
                        Using b As New SolidBrush(back) : g.FillRectangle(b, rect) : End Using
                        g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                        Dim t = If(hc = hs.ColumnCount - 1, s.RowLabel(vr.Item1), s.GetText(hs, vr.Item1, hc))
                        TextRenderer.DrawText(g, t, Font, rect, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                        x += w
                    Next
                Next
                If s.ColumnHeader.Visible Then
                    Dim corner = If(s.SheetCornerStyle.BackColor.A = 0, SystemColors.Control, s.SheetCornerStyle.BackColor)
                    Using b As New SolidBrush(corner) : g.FillRectangle(b, 0, 0, HeaderWidth, HeaderHeight) : End Using
                    g.DrawRectangle(SystemPens.ControlDark, 0, 0, HeaderWidth - 1, HeaderHeight - 1)
                End If
            End If
            If BorderStyle <> BorderStyle.None Then ControlPaint.DrawBorder3D(g, ClientRectangle, If(BorderStyle = BorderStyle.Fixed3D, Border3DStyle.Sunken, Border3DStyle.Flat))
        End Sub
        Private Shared Function IsCoveredVertically(hs As CellStore, hr As Integer, c As Integer) As Boolean
            For rr = 0 To hr - 1
                Dim d = hs.CellAt(rr, c, False)
                If d IsNot Nothing AndAlso rr + d.RowSpan > hr Then Return True
            Next
            Return False
        End Function

        Private Sub PaintCell(g As Graphics, s As SheetView, r As Integer, c As Integer, rect As Rectangle)
            Dim back = s.Data.EffBackColor(r, c)
            Dim locked = s.Data.EffLocked(r, c)
            If back.IsEmpty OrElse back.A = 0 Then
                back = If(s.DefaultStyle.BackColor.IsEmpty OrElse s.DefaultStyle.BackColor.A = 0, SystemColors.Window, s.DefaultStyle.BackColor)
                If locked AndAlso Not s.LockBackColor.IsEmpty Then back = s.LockBackColor
            End If
            Using b As New SolidBrush(back) : g.FillRectangle(b, rect) : End Using
            If s.IsSelected(r, c) AndAlso Not (r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex AndAlso s.SelectionCount = 1 AndAlso Not s.IsBlockSelected) Then
                Using b As New SolidBrush(Color.FromArgb(70, If(s.SelectionBackColor.IsEmpty, SystemColors.Highlight, Color.FromArgb(255, s.SelectionBackColor))))
                    g.FillRectangle(b, rect)
                End Using
            End If
            If editor IsNot Nothing AndAlso IsEditing(s, r, c) Then Return
            Dim ct = s.CellTypeAt(s.Data, r, c)
            Dim fore = s.Data.EffForeColor(r, c)
            If fore.IsEmpty OrElse fore.A = 0 Then fore = If(s.DefaultStyle.ForeColor.IsEmpty, ForeColor, s.DefaultStyle.ForeColor)
            Dim fnt = If(s.Data.EffFont(r, c), If(s.DefaultStyle.Font, Font))
            Dim inner = Rectangle.Inflate(rect, -2, -1)
            If TypeOf ct Is CheckBoxCellType Then
                Dim box As New Rectangle(rect.Left + (rect.Width - 13) \ 2, rect.Top + (rect.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(g, box, If(CheckBoxCellType.IsChecked(s.GetValue(s.Data, r, c)), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                Return
            End If
            If TypeOf ct Is ButtonCellType Then
                Dim bt = DirectCast(ct, ButtonCellType)
                Dim br = Rectangle.Inflate(rect, -1, -1)
                Dim onlyCurrent = (ButtonDrawMode And ButtonDrawModes.CurrentCell) = ButtonDrawModes.CurrentCell
                If br.Width > 2 AndAlso br.Height > 2 AndAlso (Not onlyCurrent OrElse (r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex)) Then ControlPaint.DrawButton(g, br, ButtonState.Normal)
                TextRenderer.DrawText(g, If(String.IsNullOrEmpty(bt.Text), s.GetText(s.Data, r, c), bt.Text), fnt, br, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
                Return
            End If
            If TypeOf ct Is ComboBoxCellType AndAlso Not locked AndAlso r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex AndAlso Focused Then
                Dim btn As New Rectangle(rect.Right - 16, rect.Top + 1, 15, rect.Height - 3)
                If DirectCast(ct, ComboBoxCellType).ButtonAlign = FarPoint.Win.ButtonAlign.Left Then btn.X = rect.Left + 1 : inner.X += 16
                inner.Width -= 16
                If btn.Height > 4 Then ControlPaint.DrawComboButton(g, btn, ButtonState.Flat)
            End If
            Dim text = s.GetText(s.Data, r, c)
            If text <> "" Then
                Dim nt = TryCast(ct, NumberCellType)
                Dim d As Double
                If nt IsNot Nothing AndAlso nt.NegativeFormat = NegativeFormat.SignedRedWithDecimal AndAlso NumberCellType.ToDouble(s.GetValue(s.Data, r, c), d) AndAlso d < 0 Then fore = Color.Red
                TextRenderer.DrawText(g, text, fnt, inner, fore, AlignFlags(s, r, c) Or TextFormatFlags.EndEllipsis)
            End If
            Dim note = s.Data.CellAt(r, c, False)?.Note
            If Not String.IsNullOrEmpty(note) Then
                Using b As New SolidBrush(s.Data.CellAt(r, c, False).NoteIndicatorColor)
                    g.FillPolygon(b, {New Point(rect.Right - 6, rect.Top), New Point(rect.Right - 1, rect.Top), New Point(rect.Right - 1, rect.Top + 5)})
                End Using
            End If
        End Sub

        ' ---------------------------------------------------------------- hit testing and mouse
        Private Function HitTest(p As Point, ByRef r As Integer, ByRef c As Integer, ByRef inColHeader As Boolean, ByRef inRowHeader As Boolean) As Boolean
            r = -1 : c = -1 : inColHeader = False : inRowHeader = False
            Dim s = Sheet
            If s Is Nothing Then Return False
            Dim vc = VisibleCols().FirstOrDefault(Function(t) p.X >= t.Item2 AndAlso p.X < t.Item2 + t.Item3)
            Dim vr = VisibleRows().FirstOrDefault(Function(t) p.Y >= t.Item2 AndAlso p.Y < t.Item2 + t.Item3)
            If vc IsNot Nothing Then c = vc.Item1
            If vr IsNot Nothing Then r = vr.Item1
            inColHeader = p.Y < HeaderHeight AndAlso c >= 0
            inRowHeader = p.X < HeaderWidth AndAlso r >= 0
            If r >= 0 AndAlso c >= 0 Then
                Dim a = SpanAnchor(s, r, c)
                r = a.Y : c = a.X
            End If
            Return (r >= 0 AndAlso c >= 0) OrElse inColHeader OrElse inRowHeader
        End Function

        ''' <summary>
        ''' Only column edges in the column header can be dragged. Row heights cannot be changed
        ''' with the mouse here, while Spread also lets the user drag row header edges.
        ''' </summary>
        Private Function ColumnEdgeAt(x As Integer, y As Integer) As Integer
            If y >= HeaderHeight Then Return -1
            For Each t In VisibleCols()
                If Math.Abs(x - (t.Item2 + t.Item3)) <= 2 AndAlso Sheet.Data.ColAt(t.Item1).Resizable Then Return t.Item1
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim s = Sheet
            If Not Focused AndAlso CanFocus Then Focus()
            MyBase.OnMouseDown(e)
            If s Is Nothing Then Return
            Dim edge = ColumnEdgeAt(e.X, e.Y)
            If edge >= 0 AndAlso e.Button = MouseButtons.Left Then
                StopEditing(True)
                resizeCol = edge : resizeStart = e.X - CInt(s.Data.ColumnWidth(edge))
                Capture = True
                Return
            End If
            Dim r, c As Integer, ch, rh As Boolean
            If Not HitTest(e.Location, r, c, ch, rh) Then Return
            If ch AndAlso c >= 0 Then
                Dim args As New CellClickEventArgs(-1, c)
                RaiseEvent CellClick(Me, args)
                If args.Cancel OrElse e.Button <> MouseButtons.Left Then Return
                Dim rect = VisibleCols().First(Function(t) t.Item1 = c)
                If s.Data.ColAt(c).AllowAutoFilter AndAlso e.X >= rect.Item2 + rect.Item3 - 16 Then
                    ShowFilterMenu(s, c, New Point(rect.Item2, HeaderHeight))
                ElseIf s.Data.ColAt(c).AllowAutoSort Then
                    SortByColumn(s, c)
                ElseIf s.OperationMode = OperationMode.Normal Then
                    StopEditing(True)
                    s.ReplaceSelection(New Model.CellRange(-1, c, -1, 1))
                End If
                Return
            End If
            If rh AndAlso r >= 0 Then
                Dim args As New CellClickEventArgs(r, -1)
                RaiseEvent CellClick(Me, args)
                If args.Cancel Then Return
                If Not MoveTo(r, Math.Max(0, s.ActiveColumnIndex), False) Then Return
                SelectRows(s, r)
                Return
            End If
            If r < 0 OrElse c < 0 Then Return
            Dim wasActive = (r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex)
            If e.Button = MouseButtons.Left AndAlso (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso AllowsBlocks(s) Then
                StopEditing(True)
                s.MoveActive(r, c)
                Dim top = Math.Min(anchorRow, r), left = Math.Min(anchorCol, c)
                s.ReplaceSelection(New Model.CellRange(top, left, Math.Abs(r - anchorRow) + 1, Math.Abs(c - anchorCol) + 1))
                RaiseEvent CellClick(Me, New CellClickEventArgs(r, c))
                Return
            End If
            If Not wasActive AndAlso Not MoveTo(r, c, (ModifierKeys And Keys.Control) = Keys.Control AndAlso AllowsBlocks(s)) Then Return
            Dim clickArgs As New CellClickEventArgs(r, c)
            RaiseEvent CellClick(Me, clickArgs)
            If clickArgs.Cancel OrElse e.Button <> MouseButtons.Left Then Return
            Dim ct = s.CellTypeAt(s.Data, r, c)
            If CanEdit(s, r, c) Then
                If TypeOf ct Is CheckBoxCellType Then
                    Dim old = s.GetValue(s.Data, r, c)
                    s.SetValue(s.Data, r, c, Not CheckBoxCellType.IsChecked(old))
                    ct.LastEditorValue = s.GetValue(s.Data, r, c)
                    RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c))
                    RaiseEvent Change(Me, New ChangeEventArgs(r, c))
                ElseIf TypeOf ct Is ComboBoxCellType Then
                    StartEditing(Nothing)
                    Dim cb = TryCast(editor, ComboBox)
                    If cb IsNot Nothing Then cb.DroppedDown = True
                ElseIf wasActive Then
                    StartEditing(Nothing)
                End If
            End If
            If TypeOf ct Is ButtonCellType AndAlso s.OperationMode <> OperationMode.ReadOnly Then
                RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(r, c))
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If resizeCol >= 0 Then
                Sheet.Data.ColList(resizeCol).Size = Math.Max(4, e.X - resizeStart)
                UpdateScrollBars()
                Invalidate()
                Return
            End If
            Cursor = If(ColumnEdgeAt(e.X, e.Y) >= 0, Cursors.VSplit, Cursors.Default)
            ShowNoteAt(e.Location)
            If e.Button = MouseButtons.Left AndAlso editor Is Nothing AndAlso Sheet IsNot Nothing AndAlso AllowsBlocks(Sheet) Then
                Dim r, c As Integer, ch, rh As Boolean
                If HitTest(e.Location, r, c, ch, rh) AndAlso r >= 0 AndAlso c >= 0 AndAlso Not ch AndAlso Not rh AndAlso (r <> anchorRow OrElse c <> anchorCol) Then
                    Dim s = Sheet
                    If s.SelectionUnit = Model.SelectionUnit.Row OrElse s.OperationMode = OperationMode.ExtendedSelect OrElse s.OperationMode = OperationMode.MultiSelect OrElse s.OperationMode = OperationMode.RowMode Then
                        s.ReplaceSelection(New Model.CellRange(Math.Min(anchorRow, r), -1, Math.Abs(r - anchorRow) + 1, -1))
                    Else
                        s.ReplaceSelection(New Model.CellRange(Math.Min(anchorRow, r), Math.Min(anchorCol, c), Math.Abs(r - anchorRow) + 1, Math.Abs(c - anchorCol) + 1))
                    End If
                End If
            End If
        End Sub

        Private noteTip As ToolTip
        Private noteCell As Point = New Point(-1, -1)
        ''' <summary>Pops up the note of the cell under the mouse.</summary>
        Private Sub ShowNoteAt(p As Point)
            Dim r, c As Integer, ch, rh As Boolean
            Dim note As String = Nothing
            If Sheet IsNot Nothing AndAlso HitTest(p, r, c, ch, rh) AndAlso Not ch AndAlso Not rh AndAlso r >= 0 AndAlso c >= 0 Then
                Dim d = Sheet.Data.CellAt(r, c, False)
                ' Any note that is not hidden shows only while the mouse is over its cell. In
                ' Spread a sticky note stays on screen without hovering.
                If d IsNot Nothing AndAlso d.NoteStyle <> NoteStyle.Hidden Then note = d.Note
            End If
            If String.IsNullOrEmpty(note) Then
                If noteCell.X >= 0 AndAlso noteTip IsNot Nothing Then noteTip.Hide(Me)
                noteCell = New Point(-1, -1)
                Return
            End If
            If noteCell = New Point(c, r) Then Return
            noteCell = New Point(c, r)
            If noteTip Is Nothing Then noteTip = New ToolTip
            Dim rect = CellRect(r, c)
            noteTip.Show(note, Me, rect.Right + 2, rect.Top)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then noteTip?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            ShowNoteAt(New Point(-1, -1))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If resizeCol >= 0 Then
                resizeCol = -1
                Capture = False
                RaiseEvent ColumnWidthChanged(Me, New ColumnWidthChangedEventArgs)
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim r, c As Integer, ch, rh As Boolean
            If Sheet Is Nothing OrElse Not HitTest(e.Location, r, c, ch, rh) Then Return
            Dim args As New CellClickEventArgs(If(ch, -1, r), If(rh, -1, c))
            RaiseEvent CellDoubleClick(Me, args)
            If Not args.Cancel AndAlso Not ch AndAlso Not rh AndAlso r >= 0 AndAlso c >= 0 AndAlso editor Is Nothing AndAlso CanEdit(Sheet, r, c) AndAlso Sheet.CellTypeAt(Sheet.Data, r, c).EditsInPlace Then StartEditing(Nothing)
        End Sub

        Private Shared Function AllowsBlocks(s As SheetView) As Boolean
            Return s.OperationMode <> OperationMode.ReadOnly AndAlso s.OperationMode <> OperationMode.SingleSelect AndAlso s.SelectionPolicy <> Model.SelectionPolicy.Single
        End Function
        Private Shared Function RowSelecting(s As SheetView) As Boolean
            Return s.SelectionUnit = Model.SelectionUnit.Row OrElse s.OperationMode = OperationMode.RowMode OrElse s.OperationMode = OperationMode.SingleSelect OrElse
                   s.OperationMode = OperationMode.MultiSelect OrElse s.OperationMode = OperationMode.ExtendedSelect
        End Function
        Private Sub SelectRows(s As SheetView, r As Integer)
            If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso AllowsBlocks(s) Then
                s.ReplaceSelection(New Model.CellRange(Math.Min(anchorRow, r), -1, Math.Abs(r - anchorRow) + 1, -1))
            ElseIf (ModifierKeys And Keys.Control) = Keys.Control AndAlso AllowsBlocks(s) Then
                s.AddSelection(r, -1, 1, -1)
            Else
                s.ReplaceSelection(New Model.CellRange(r, -1, 1, -1))
            End If
        End Sub

        Private Function CanEdit(s As SheetView, r As Integer, c As Integer) As Boolean
            If s.OperationMode <> OperationMode.Normal AndAlso s.OperationMode <> OperationMode.RowMode Then Return False
            Return Not (s.Protect AndAlso s.Data.EffLocked(r, c))
        End Function

        ''' <summary>Moves the active cell, raising LeaveCell (which may cancel) and EnterCell.</summary>
        Friend Function MoveTo(r As Integer, c As Integer, addToSelection As Boolean) As Boolean
            Dim s = Sheet
            If s Is Nothing OrElse r < 0 OrElse c < 0 OrElse r >= s.RowCount OrElse c >= s.ColumnCount Then Return False
            StopEditing(True)
            If r <> s.ActiveRowIndex OrElse c <> s.ActiveColumnIndex Then
                Dim leave As New LeaveCellEventArgs(s.ActiveRowIndex, s.ActiveColumnIndex, r)
                RaiseEvent LeaveCell(Me, leave)
                If leave.Cancel Then Return False
            End If
            Dim changed = r <> s.ActiveRowIndex OrElse c <> s.ActiveColumnIndex
            s.MoveActive(r, c)
            anchorRow = r : anchorCol = c
            Dim range = If(RowSelecting(s), New Model.CellRange(r, -1, 1, -1), New Model.CellRange(r, c, 1, 1))
            If addToSelection Then s.AddSelection(range.Row, range.Column, range.RowCount, range.ColumnCount) Else s.ReplaceSelection(range)
            EnsureVisible(r, c)
            Invalidate()
            If changed Then RaiseEvent EnterCell(Me, New EnterCellEventArgs(r, c))
            Return True
        End Function

        Friend Sub RaiseSelectionChanged(s As SheetView, range As Model.CellRange)
            If initializing OrElse range Is Nothing Then Return
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(range))
        End Sub

        ' ---------------------------------------------------------------- filter and sort from the column header
        Private Sub ShowFilterMenu(s As SheetView, c As Integer, at As Point)
            StopEditing(True)
            Dim filter = TryCast(s.RowFilter, DefaultRowFilter)
            If filter Is Nothing Then Return
            Dim menu As New ContextMenuStrip
            Dim values As New SortedSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim blanks = False
            For r = 0 To s.NonEmptyRowCount - 1
                Dim t = s.Cells(r, c).Text
                If t.Trim() = "" Then blanks = True Else values.Add(t)
            Next
            Dim pick = Sub(text As String)
                           If text Is Nothing Then filter.Unfilter(c) Else filter.Filter(c, text)
                           topRow = FrozenRows
                           UpdateScrollBars()
                           Invalidate()
                           RaiseEvent AutoFilteredColumn(Me, New AutoFilteredColumnEventArgs(c))
                       End Sub
            menu.Items.Add("(All)", Nothing, Sub(o, ev) pick(Nothing))
            For Each v In values.Take(500)
                Dim value = v
                menu.Items.Add(value, Nothing, Sub(o, ev) pick(value))
            Next
            If blanks Then menu.Items.Add(DefaultRowFilter.BlanksText, Nothing, Sub(o, ev) pick(DefaultRowFilter.BlanksText))
            menu.Show(Me, at)
        End Sub

        Private sortColumn As Integer = -1
        Private sortAscending As Boolean
        ''' <summary>Sorts the non-empty rows by a column's text (numbers and dates by value), toggling the order.</summary>
        Private Sub SortByColumn(s As SheetView, c As Integer)
            StopEditing(True)
            sortAscending = If(sortColumn = c, Not sortAscending, True)
            sortColumn = c
            Dim n = s.NonEmptyRowCount
            Dim keyed = Enumerable.Range(0, n).Select(Function(r) New With {.Row = s.Data.RowList(r), .Key = s.GetValue(s.Data, r, c), .Header = s.RowHeader.Store.RowList(r)}).ToList()
            Dim cmp As Comparison(Of Object) = Function(a, b)
                                                   Dim da, db As Double
                                                   If NumberCellType.ToDouble(a, da) AndAlso NumberCellType.ToDouble(b, db) Then Return da.CompareTo(db)
                                                   If TypeOf a Is DateTime AndAlso TypeOf b Is DateTime Then Return CDate(a).CompareTo(CDate(b))
                                                   Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.OrdinalIgnoreCase)
                                               End Function
            Dim ordered = If(sortAscending, keyed.OrderBy(Function(k) k.Key, Comparer(Of Object).Create(cmp)), keyed.OrderByDescending(Function(k) k.Key, Comparer(Of Object).Create(cmp))).ToList()
            For i = 0 To n - 1
                s.Data.RowList(i) = ordered(i).Row
                s.RowHeader.Store.RowList(i) = ordered(i).Header
            Next
            Invalidate()
        End Sub

        ' ---------------------------------------------------------------- keyboard
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Enter, Keys.Escape, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
                Case Keys.Tab
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Raises KeyDown; a handler that handles the key or moves the active cell itself takes the key over.</summary>
        Private Function RaiseKeyDown(e As KeyEventArgs) As Boolean
            Dim s = Sheet
            Dim before = If(s Is Nothing, Nothing, Tuple.Create(s, s.ActiveRowIndex, s.ActiveColumnIndex))
            MyBase.OnKeyDown(e)
            Dim after = If(Sheet Is Nothing, Nothing, Tuple.Create(Sheet, Sheet.ActiveRowIndex, Sheet.ActiveColumnIndex))
            Return e.Handled OrElse Not Object.Equals(before, after)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If RaiseKeyDown(e) OrElse Sheet Is Nothing Then Return
            HandleKey(e.KeyData, e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Sheet Is Nothing OrElse editor IsNot Nothing Then Return
            If Char.IsControl(e.KeyChar) Then
                If e.KeyChar = " "c Then Return
                Return
            End If
            Dim s = Sheet
            Dim ct = s.CellTypeAt(s.Data, s.ActiveRowIndex, s.ActiveColumnIndex)
            If Not CanEdit(s, s.ActiveRowIndex, s.ActiveColumnIndex) Then Return
            If TypeOf ct Is CheckBoxCellType Then
                If e.KeyChar = " "c Then
                    s.SetValue(s.Data, s.ActiveRowIndex, s.ActiveColumnIndex, Not CheckBoxCellType.IsChecked(s.GetValue(s.Data, s.ActiveRowIndex, s.ActiveColumnIndex)))
                    RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(s.ActiveRowIndex, s.ActiveColumnIndex))
                End If
                Return
            End If
            If Not ct.EditsInPlace Then Return
            StartEditing(e.KeyChar.ToString())
            e.Handled = True
        End Sub

        ''' <summary>What a key does when the grid (or its editor) has it: move, edit, copy, paste.</summary>
        Private Function HandleKey(keyData As Keys, e As KeyEventArgs) As Boolean
            Dim s = Sheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            Dim key = keyData And Keys.KeyCode
            Dim shift = (keyData And Keys.Shift) = Keys.Shift
            Dim stroke As New Keystroke(key, keyData And Keys.Modifiers)
            Dim action = If(GetInputMap(InputMapMode.WhenFocused).Get(stroke), GetInputMap(InputMapMode.WhenAncestorOfFocused).Get(stroke))
            If action Is SpreadActions.StartEditing AndAlso editor Is Nothing Then
                If CanEdit(s, r, c) AndAlso s.CellTypeAt(s.Data, r, c).EditsInPlace Then StartEditing(Nothing)
                If e IsNot Nothing Then e.Handled = True
                Return True
            End If
            Select Case key
                Case Keys.Escape
                    If editor IsNot Nothing Then StopEditing(False) : Return True
                Case Keys.Tab
                    If shift Then MovePrevious() Else MoveNext()
                    Return True
                Case Keys.Enter
                    If shift Then
                        MoveBy(-1, 0)
                    ElseIf NextVisibleRow(s, r, 1) < 0 Then
                        StopEditing(True)
                        RaiseEvent Advance(Me, New AdvanceEventArgs(True, r, c))
                        Dim nr = NextVisibleRow(s, r, 1)
                        If nr >= 0 Then MoveTo(nr, c, False)
                    Else
                        MoveBy(1, 0)
                    End If
                    Return True
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right
                    Dim dr = If(key = Keys.Up, -1, If(key = Keys.Down, 1, 0)), dc = If(key = Keys.Left, -1, If(key = Keys.Right, 1, 0))
                    If shift AndAlso editor Is Nothing AndAlso AllowsBlocks(s) Then ExtendBy(dr, dc) Else MoveBy(dr, dc)
                    Return True
                Case Keys.PageDown : MoveBy(Math.Max(1, VisibleRows().Count - 1), 0) : Return True
                Case Keys.PageUp : MoveBy(-Math.Max(1, VisibleRows().Count - 1), 0) : Return True
                Case Keys.Home
                    MoveTo(If((keyData And Keys.Control) = Keys.Control, 0, r), 0, False) : Return True
                Case Keys.End
                    MoveTo(If((keyData And Keys.Control) = Keys.Control, Math.Max(0, s.NonEmptyRowCount - 1), r), Math.Max(0, s.ColumnCount - 1), False) : Return True
                ' Only Ctrl+C and Ctrl+V reach the clipboard. Ctrl+X does nothing here, while
                ' Spread's default input map cuts the selection with it.
                Case Keys.C
                    If (keyData And Keys.Control) = Keys.Control AndAlso editor Is Nothing Then CopySelection() : Return True
                Case Keys.V
                    If (keyData And Keys.Control) = Keys.Control AndAlso editor Is Nothing Then Paste() : Return True
            End Select
            Return False
        End Function

        Private Function NextVisibleRow(s As SheetView, r As Integer, dir As Integer) As Integer
            Dim x = r + dir
            While x >= 0 AndAlso x < s.RowCount
                If RowShown(s, x) Then Return x
                x += dir
            End While
            Return -1
        End Function
        Private Function NextVisibleCol(s As SheetView, c As Integer, dir As Integer) As Integer
            Dim x = c + dir
            While x >= 0 AndAlso x < s.ColumnCount
                If ColShown(s, x) Then Return x
                x += dir
            End While
            Return -1
        End Function
        Private Sub MoveBy(dr As Integer, dc As Integer)
            Dim s = Sheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            For i = 1 To Math.Abs(dr)
                Dim n = NextVisibleRow(s, r, Math.Sign(dr))
                If n < 0 Then Exit For
                r = n
            Next
            If dc <> 0 Then
                Dim n = NextVisibleCol(s, c, Math.Sign(dc))
                If n >= 0 Then c = n
            End If
            If r <> s.ActiveRowIndex OrElse c <> s.ActiveColumnIndex Then MoveTo(r, c, False) Else StopEditing(True)
        End Sub
        Private layoutDirty As Boolean
        ''' <summary>A sheet changed: repaint, and fit the scroll bars to it before the next paint.</summary>
        Friend Sub SheetChanged()
            layoutDirty = True
            Invalidate()
        End Sub

        Friend Sub SetAnchor(r As Integer, c As Integer)
            anchorRow = r : anchorCol = c
        End Sub
        ''' <summary>Shift+arrow: the active cell moves and the block from the anchor to it is selected.</summary>
        Private Sub ExtendBy(dr As Integer, dc As Integer)
            Dim s = Sheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If dr <> 0 Then r = If(NextVisibleRow(s, r, dr) >= 0, NextVisibleRow(s, r, dr), r)
            If dc <> 0 Then c = If(NextVisibleCol(s, c, dc) >= 0, NextVisibleCol(s, c, dc), c)
            s.MoveActive(r, c)
            If RowSelecting(s) Then
                s.ReplaceSelection(New Model.CellRange(Math.Min(anchorRow, r), -1, Math.Abs(r - anchorRow) + 1, -1))
            Else
                s.ReplaceSelection(New Model.CellRange(Math.Min(anchorRow, r), Math.Min(anchorCol, c), Math.Abs(r - anchorRow) + 1, Math.Abs(c - anchorCol) + 1))
            End If
            EnsureVisible(r, c)
            Invalidate()
        End Sub
        Private Function TabStopAt(s As SheetView, r As Integer, c As Integer) As Boolean
            Dim d = s.Data.CellAt(r, c, False)
            Return d Is Nothing OrElse Not d.TabStop.HasValue OrElse d.TabStop.Value
        End Function
        Private Sub MoveNext()
            Dim s = Sheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            Do
                Dim nc = NextVisibleCol(s, c, 1)
                If nc >= 0 Then
                    c = nc
                Else
                    Dim nr = NextVisibleRow(s, r, 1)
                    If nr < 0 Then
                        StopEditing(True)
                        RaiseEvent Advance(Me, New AdvanceEventArgs(True, s.ActiveRowIndex, s.ActiveColumnIndex))
                        nr = NextVisibleRow(s, r, 1)
                        If nr < 0 Then Return
                    End If
                    r = nr : c = NextVisibleCol(s, -1, 1)
                    If c < 0 Then Return
                End If
            Loop Until TabStopAt(s, r, c)
            MoveTo(r, c, False)
        End Sub
        Private Sub MovePrevious()
            Dim s = Sheet
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            Do
                Dim pc = NextVisibleCol(s, c, -1)
                If pc >= 0 Then
                    c = pc
                Else
                    Dim pr = NextVisibleRow(s, r, -1)
                    If pr < 0 Then
                        StopEditing(True)
                        RaiseEvent Advance(Me, New AdvanceEventArgs(False, s.ActiveRowIndex, s.ActiveColumnIndex))
                        Return
                    End If
                    r = pr : c = NextVisibleCol(s, s.ColumnCount, -1)
                    If c < 0 Then Return
                End If
            Loop Until TabStopAt(s, r, c)
            MoveTo(r, c, False)
        End Sub

        ' ---------------------------------------------------------------- clipboard
        Private Function SelectionBlock(s As SheetView) As Rectangle
            Dim sel = If(s.SelectionCount > 0, s.GetSelection(s.SelectionCount - 1), Nothing)
            If sel Is Nothing Then Return New Rectangle(s.ActiveColumnIndex, s.ActiveRowIndex, 1, 1)
            Dim r0 = If(sel.Row < 0, 0, sel.Row), c0 = If(sel.Column < 0, 0, sel.Column)
            Dim rc = If(sel.Row < 0, s.NonEmptyRowCount, sel.RowCount), cc = If(sel.Column < 0, s.ColumnCount, sel.ColumnCount)
            Return New Rectangle(c0, r0, cc, rc)
        End Function
        Private Sub CopySelection()
            Dim s = Sheet
            Dim b = SelectionBlock(s)
            Dim sb As New System.Text.StringBuilder
            For r = b.Top To b.Bottom - 1
                Dim parts As New List(Of String)
                For c = b.Left To b.Right - 1 : parts.Add(s.Cells(r, c).Text) : Next
                sb.Append(String.Join(vbTab, parts)).Append(vbCrLf)
            Next
            Try
                Clipboard.SetText(sb.ToString())
            Catch
            End Try
        End Sub
        Private Sub Paste()
            Dim s = Sheet
            Dim data As IDataObject = Nothing
            Try
                data = Clipboard.GetDataObject()
            Catch
            End Try
            If data Is Nothing OrElse Not data.GetDataPresent(DataFormats.Text) Then Return
            Dim args As New ClipboardPastingEventArgs
            RaiseEvent ClipboardPasting(Me, args)
            If args.Handled Then Return
            Dim text = CStr(data.GetData(DataFormats.Text)).TrimEnd(ControlChars.Cr, ControlChars.Lf)
            Dim lines = text.Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Dim r0 = s.ActiveRowIndex, c0 = s.ActiveColumnIndex
            For i = 0 To lines.Length - 1
                Dim cells = lines(i).Split(ControlChars.Tab)
                For j = 0 To cells.Length - 1
                    Dim r = r0 + i, c = c0 + j
                    ' Locked cells are skipped whether or not the sheet is protected, unlike
                    ' CanEdit here. In Spread, Locked only blocks changes while Protect is on.
                    If r >= s.RowCount OrElse c >= s.ColumnCount OrElse s.Data.EffLocked(r, c) Then Continue For
                    s.SetText(s.Data, r, c, cells(j))
                Next
            Next
            Invalidate()
        End Sub

        ' ---------------------------------------------------------------- editing
        Friend Function IsEditing(s As SheetView, r As Integer, c As Integer) As Boolean
            Return editor IsNot Nothing AndAlso editSheet Is s AndAlso editRow = r AndAlso editCol = c
        End Function
        Friend ReadOnly Property EditingValue As Object
            Get
                Return If(editor Is Nothing, Nothing, editType.ReadEditor(editor))
            End Get
        End Property

        ''' <summary>Opens the editor of the active cell's type over the cell; initial text replaces the value.</summary>
        Private Sub StartEditing(initialText As String)
            Dim s = Sheet
            If s Is Nothing OrElse editor IsNot Nothing Then Return
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If r < 0 OrElse c < 0 OrElse r >= s.RowCount OrElse c >= s.ColumnCount OrElse Not CanEdit(s, r, c) Then Return
            Dim ct = s.CellTypeAt(s.Data, r, c)
            If Not ct.EditsInPlace Then Return
            EnsureVisible(r, c)
            editType = ct : editSheet = s : editRow = r : editCol = c
            editOriginal = s.GetValue(s.Data, r, c)
            editor = ct.CreateEditor()
            ct.ActiveEditor = editor
            loadingEditor = True
            editor.Font = If(s.Data.EffFont(r, c), Font)
            Dim back = s.Data.EffBackColor(r, c)
            If Not back.IsEmpty AndAlso back.A = 255 Then editor.BackColor = back
            ct.LoadEditor(editor, editOriginal)
            Dim tb = TryCast(editor, TextBoxBase)
            If initialText IsNot Nothing Then
                If TypeOf editor Is ComboBox Then
                    Dim cb = DirectCast(editor, ComboBox)
                    Dim i = cb.FindString(initialText)
                    If cb.DropDownStyle = ComboBoxStyle.DropDownList Then
                        If i >= 0 Then cb.SelectedIndex = i
                    Else
                        cb.Text = initialText : cb.SelectionStart = initialText.Length
                    End If
                ElseIf tb IsNot Nothing Then
                    Dim allowed = True
                    Dim eb = TryCast(ct, EditBaseCellType)
                    If eb IsNot Nothing Then allowed = eb.AllowChar(initialText(0))
                    If eb IsNot Nothing AndAlso eb.CharacterCasing = CharacterCasing.Upper Then initialText = initialText.ToUpper()
                    If eb IsNot Nothing AndAlso eb.CharacterCasing = CharacterCasing.Lower Then initialText = initialText.ToLower()
                    tb.Text = If(allowed, initialText, "")
                End If
            End If
            loadingEditor = False
            AddHandler editor.KeyDown, AddressOf Editor_KeyDown
            AddHandler editor.KeyPress, AddressOf Editor_KeyPress
            AddHandler editor.PreviewKeyDown, Sub(o, ev) If (ev.KeyCode = Keys.Tab OrElse ev.KeyCode = Keys.Enter OrElse ev.KeyCode = Keys.Escape) Then ev.IsInputKey = True
            AddHandler editor.TextChanged, AddressOf Editor_TextChanged
            Dim combo = TryCast(editor, ComboBox)
            If combo IsNot Nothing Then
                AddHandler combo.SelectedIndexChanged, AddressOf Combo_SelectedIndexChanged
                AddHandler combo.DropDownClosed, AddressOf Combo_DropDownClosed
            End If
            AddHandler editor.Leave, Sub(o, ev) If editor Is o AndAlso Not ContainsFocus Then StopEditing(True)
            Controls.Add(editor)
            PlaceEditor()
            editor.Focus()
            ' the caret goes after typed text; F2 or a click keeps the text, selected when EditModeReplace
            If tb IsNot Nothing Then
                If initialText IsNot Nothing Then
                    tb.SelectionLength = 0
                    tb.SelectionStart = If(TypeOf tb Is MaskedTextBox, If(tb.Text.Trim(" "c, "/"c, "_"c, "-"c) = "", 0, 1), tb.TextLength)
                ElseIf EditModeReplace Then
                    tb.SelectAll()
                Else
                    tb.SelectionLength = 0
                    tb.SelectionStart = tb.TextLength
                End If
            End If
            Invalidate()
            If initialText IsNot Nothing Then
                If combo IsNot Nothing AndAlso combo.SelectedIndex >= 0 Then
                    RaiseEvent ComboSelChange(Me, New EditorNotifyEventArgs(r, c))
                Else
                    RaiseEvent EditChange(Me, New EditorNotifyEventArgs(r, c))
                End If
            End If
        End Sub

        Friend Sub PlaceEditor()
            If editor Is Nothing Then Return
            Dim rect = CellRect(editRow, editCol)
            If rect.IsEmpty Then
                editor.Visible = False
                Return
            End If
            editor.Visible = True
            If TypeOf editor Is ComboBox Then
                editor.Bounds = New Rectangle(rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            Else
                Dim h = If(TypeOf editor Is TextBox AndAlso DirectCast(editor, TextBox).Multiline, rect.Height - 4, editor.PreferredSize.Height)
                editor.Bounds = New Rectangle(rect.X + 2, rect.Y + Math.Max(1, (rect.Height - h) \ 2), rect.Width - 4, Math.Min(h, rect.Height - 2))
            End If
        End Sub


        ''' <summary>Closes the editor; with commit, its value goes into the cell and Change is raised.</summary>
        Friend Sub StopEditing(commit As Boolean)
            If editor Is Nothing OrElse loadingEditor Then Return
            Dim ed = editor, ct = editType, s = editSheet, r = editRow, c = editCol
            Dim value As Object = Nothing
            If commit Then value = ct.ReadEditor(ed)
            editor = Nothing
            ct.ActiveEditor = Nothing
            Dim hadFocus = ed.Focused
            If commit Then
                ct.LastEditorValue = value
                If Not Object.Equals(value, editOriginal) AndAlso Not Object.Equals(ct.Format(value), ct.Format(editOriginal)) OrElse (value Is Nothing) <> (editOriginal Is Nothing) Then
                    Dim d = s.Data.CellAt(r, c, False)
                    If d IsNot Nothing Then d.Formula = Nothing ' what the user types replaces a formula
                    s.SetValue(s.Data, r, c, value)
                    RaiseEvent Change(Me, New ChangeEventArgs(r, c))
                End If
            End If
            ed.Visible = False
            If hadFocus AndAlso Not IsDisposed Then Focus()
            Controls.Remove(ed)
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf ed.Dispose)) Else ed.Dispose()
            Invalidate()
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If sender IsNot editor Then Return
            If RaiseKeyDown(e) Then
                If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then e.SuppressKeyPress = True
                Return
            End If
            If editor Is Nothing Then Return
            Dim key = e.KeyCode
            Dim combo = TryCast(editor, ComboBox)
            Dim multi = TypeOf editor Is TextBox AndAlso DirectCast(editor, TextBox).Multiline
            Select Case key
                Case Keys.Tab, Keys.Escape
                    e.Handled = True : e.SuppressKeyPress = True
                    HandleKey(e.KeyData, Nothing)
                Case Keys.Enter
                    If multi AndAlso e.Alt Then Return
                    e.Handled = True : e.SuppressKeyPress = True
                    HandleKey(e.KeyData, Nothing)
                Case Keys.Up, Keys.Down
                    If combo IsNot Nothing OrElse multi Then Return
                    e.Handled = True
                    HandleKey(e.KeyData, Nothing)
            End Select
        End Sub
        Private Sub Editor_KeyPress(sender As Object, e As KeyPressEventArgs)
            If sender IsNot editor Then Return
            MyBase.OnKeyPress(e)
        End Sub
        Private Sub Editor_TextChanged(sender As Object, e As EventArgs)
            If loadingEditor OrElse sender IsNot editor Then Return
            RaiseEvent EditChange(Me, New EditorNotifyEventArgs(editRow, editCol))
        End Sub
        Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs)
            If loadingEditor OrElse sender IsNot editor Then Return
            RaiseEvent ComboSelChange(Me, New EditorNotifyEventArgs(editRow, editCol))
        End Sub
        Private Sub Combo_DropDownClosed(sender As Object, e As EventArgs)
            If sender IsNot editor Then Return
            Dim r = editRow, c = editCol
            StopEditing(True)
            RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(r, c))
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnLeave(e As EventArgs)
            StopEditing(True)
            MyBase.OnLeave(e)
        End Sub
    End Class
End Namespace
