' Steps the certificate tests share: the edition chosen in the settings, answers to the file and
' input dialogs the forms show, and the text of an exported PDF.
Imports UglyToad.PdfPig

Public Module Steps
    ''' <summary>Where the dialogs' Save answers write; one folder per run.</summary>
    Public ReadOnly OutDir As String = Path.Combine(Path.GetTempPath(), "certtests-" & Process.GetCurrentProcess().Id)
    Public SaveAs As String

    ''' <summary>
    ''' The deductor saved and selected in the client list, with the Corporate edition that the
    ''' settings' product type (ProductType CORPORATE, radCorporate in the settings form) selects:
    ''' the certificate forms then generate from the returns the program's own forms save.
    ''' </summary>
    Public Function Selected() As Long
        Deductor.Selected()
        ' The deductor the client list has selected (the forms take it from lnAssesseeNo).
        Dim no = CLng(GlobalValue("lnAssesseeNo"))
        SetGlobal("blnETDSStandard", False)
        SetGlobal("blnETDSProfessional", False)
        SetGlobal("blnETDSCorporate", True)
        Directory.CreateDirectory(OutDir)
        If Not hooked Then
            hooked = True
            Dim inner = Ui.DialogHandler
            Ui.DialogHandler = Function(f As Form) Answer(f) OrElse (inner IsNot Nothing AndAlso inner(f))
        End If
        Return no
    End Function
    Private hooked As Boolean

    ''' <summary>A save or open dialog gets the file SaveAs names; an input box is left empty (its default).</summary>
    Private Function Answer(f As Form) As Boolean
        Dim all = Controls(f).ToList()
        Dim save = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save" OrElse b.Text.Replace("&", "") = "Open")
        If save IsNot Nothing AndAlso SaveAs IsNot Nothing Then
            For Each c In all.OfType(Of ComboBox)().Where(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown AndAlso x.GetType() Is GetType(ComboBox))
                c.Text = SaveAs
            Next
            save.PerformClick()
            Return True
        End If
        If f.GetType().Name.Contains("InputBox") OrElse (all.OfType(Of TextBox)().Count() = 1 AndAlso all.OfType(Of Button)().Any(Function(b) b.Text = "OK")) Then
            f.Close()
            Return True
        End If
        Return False
    End Function

    Private Iterator Function Controls(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In Controls(x)
                Yield y
            Next
        Next
    End Function

    ''' <summary>The text of every page of a PDF, without its spaces and line breaks (a wrapped line may lose them).</summary>
    Public Function PdfText(file As String) As String
        Using doc = PdfDocument.Open(file)
            Return String.Concat(String.Concat(doc.GetPages().Select(Function(p) p.Text)).Where(Function(ch) Not Char.IsWhiteSpace(ch)))
        End Using
    End Function

    ''' <summary>The report the form last previewed, exported to PDF as the viewer's Export does.</summary>
    Public Function ExportPreview(name As String) As String
        Dim file = Path.Combine(OutDir, name & ".pdf")
        Ui.Run(Sub() AldeTix.Report.ReportToView.ExportToDisk(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat, file))
        Return file
    End Function

    ''' <summary>Clicks a button on a tab page as the user does: its page is brought up first.</summary>
    Public Sub ClickOnPage(b As Button)
        Dim page = b.Parent
        While page IsNot Nothing AndAlso Not TypeOf page Is TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        b.PerformClick()
    End Sub

    ''' <summary>All cell texts of a sheet, row by row.</summary>
    Public Function SheetText(sheet As FarPoint.Win.Spread.SheetView) As String
        Return String.Join(vbLf, Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) sheet.Cells(r, c).Text))))
    End Function
End Module
