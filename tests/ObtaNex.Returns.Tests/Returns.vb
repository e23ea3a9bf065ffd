' Shared steps of the return tests: an assessee set up in the database and found and selected in the client list, the
' returns opened by the client list's quarter labels, and the open child forms.
Public Module Returns
    Public Function List() As Form
        Return DefaultForm("frmAssesseeIndex")
    End Function

    Public Sub Click(owner As Object, name As String)
        Invoke(owner, name, owner, EventArgs.Empty)
    End Sub

    ''' <summary>An assessee (set up in the database), found and selected in the client list; returns its number.</summary>
    Public Function NewAssessee() As String
        ' The program reads dates day first, as on the Indian machines it is made for.
        Globalization.CultureInfo.DefaultThreadCurrentCulture = New Globalization.CultureInfo("en-IN")
        Program.Start()
        Dim n = (DateTime.Now.Ticks \ 10000 Mod 100000).ToString("00000")
        Dim pan = "ZQXPR" & n.Substring(1) & "K"
        Sql("Insert into TDS_AssesseeInfo (PAN, TAN, Assessee_Name, City) values ('" & pan & "', 'PNEZ" & n & "Q', 'Return Deductor', 'Pune')")
        ' The PAN comes round again every ten seconds: the assessee just added is the newest with it.
        Dim no = CStr(Sql("Select Max(AssesseeNo) from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Ui.Run(Sub()
                   Field(Of Control)(List(), "txtSearch").Text = pan
                   Click(List(), "PANToolStripMenuItem_Click")
                   Dim lst = Field(Of ListView)(List(), "lstList")
                   For Each item As ListViewItem In lst.Items
                       item.Selected = (item.SubItems(2).Text = no)
                   Next
                   Assert.True(lst.SelectedItems.Count = 1, "assessee not listed; messages: " & String.Join(" | ", Ui.Messages))
                   Click(List(), "lstList_Click")
               End Sub)
        Return no
    End Function

    ''' <summary>
    ''' A first quarter (Original) entered through its return form, opened by the client list's
    ''' label: the given deductee rows saved one by one, a challan prepared for them (the grid's
    ''' right-click menu), then its deposit typed in (bank 0510001, challan 00017) and saved.
    ''' Returns the form.
    ''' </summary>
    Public Function SaveQuarter(label As String, form As String, deposit As Integer, ParamArray rows() As Action(Of FarPoint.Win.Spread.SheetView, String)) As Form
        Ui.Run(Sub() Click(List(), label))
        Dim f = OpenForm(form)
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        LeavingInputBoxes(Sub()
                              For Each row In rows
                                  row(Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1"), fy)
                                  Click(f, "btnF5_Click")
                              Next
                              Click(f, "btnF6_Click")
                              Click(f, "PrepareChallanForAllRecordToolStripMenuItem_Click")
                              Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                              ch.Cells(0, 4).Value = deposit
                              ch.Cells(0, 10).Value = deposit
                              ch.Cells(0, 12).Value = "0510001"
                              ch.Cells(0, 13).Value = "00017"
                              ch.Cells(0, 14).Value = "07/07/" & fy.Substring(0, 4)
                              Click(f, "btnF4_Click")
                          End Sub)
        Return f
    End Function

    ''' <summary>
    ''' A 26Q first quarter saved through its form: SUPPLIER ONE (194C) paid 50000 with 6000 tax and
    ''' 30000 with 1500 tax, a challan of 10000 tax for both. Returns the year of the return.
    ''' </summary>
    Public Function Save26QQuarter() As String
        Dim rows = {({50000, 6000}), ({30000, 1500})}.Select(
            Function(a) New Action(Of FarPoint.Win.Spread.SheetView, String)(
                Sub(sheet, fy)
                    sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                    sheet.Cells(4, 5).Value = "AAAPS1234S"
                    sheet.Cells(0, 1).Value = "15/05/" & fy.Substring(0, 4)
                    sheet.Cells(1, 1).Value = "15/05/" & fy.Substring(0, 4)
                    sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                    sheet.Cells(4, 1).Value = a(0)
                    sheet.Cells(3, 3).Value = a(1)
                End Sub))
        Dim f = SaveQuarter("lbl26Q1_Click", "frmNonSalaryTDS", 10000, rows.ToArray())
        Return Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
    End Function

    ''' <summary>Saves a first-quarter 27Q row (royalty of 80000 to an overseas licensor) with the tax and its challan.</summary>
    Public Sub Save27QQuarter(tax As Integer)
        SaveQuarter("lbl27Q1_Click", "frmNonSalaryNonResidence", tax,
                    Sub(sheet, fy)
                        sheet.Cells(2, 1).Value = "OVERSEAS LICENSOR"
                        sheet.Cells(0, 1).Value = "20/06/" & fy.Substring(0, 4)
                        sheet.Cells(1, 1).Value = "20/06/" & fy.Substring(0, 4)
                        sheet.Cells(3, 1).Value = "Royalty"
                        sheet.Cells(3, 5).Value = "AAACL5678L"
                        sheet.Cells(5, 1).Value = 80000
                        sheet.Cells(3, 3).Value = tax
                    End Sub)
    End Sub

    ''' <summary>Runs the action on the UI thread; an input box it opens is answered OK, left at its default (closing it is Cancel).</summary>
    Public Sub LeavingInputBoxes(action As Action)
        Dim before = Ui.DialogHandler
        Ui.DialogHandler = Function(d As Form)
                               If Not d.Controls.Cast(Of Control)().Any(Function(c) TypeOf c Is TextBox) Then Return before(d)
                               Dim ok = d.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = DialogResult.OK)
                               If ok IsNot Nothing Then ok.PerformClick() Else d.Close()
                               Return True
                           End Function
        Try
            Ui.Run(action)
        Finally
            Ui.DialogHandler = before
        End Try
    End Sub

    ''' <summary>The open child window of the main form whose class is named so.</summary>
    Public Function OpenForm(typeName As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName))
    End Function

    ' The TRACES text file as unzipped from the download: header (deductor, AY), trailer
    ' (signatory), one certificate line per payment (employee, amounts, receipt, challan,
    ' certificate number, quarter), or the payment line given. Returns its path.
    Public Function TracesFile(no As String, fy As String, certificate As String, Optional payment As String = Nothing) As String
        Dim ay = CStr(CInt(fy.Substring(0, 4)) + 1)
        Dim text = Path.Combine(Path.GetTempPath(), "h6traces-" & certificate & "-" & no & ".txt")
        File.WriteAllLines(text, {
            String.Join("^", {"FH", "", "", "ACME EMPLOYER", "1 MAIN ROAD", "", "", "", "", "MAHARASHTRA", "411001", "", "", "AAACA1234A", "PNEA12345A", ay, "", "QRCPT0001",
                              "CIT (TDS)", "", "", "", "", "", "PUNE", "411001", "", "", "15/06/" & ay}),
            String.Join("^", {"FT", "1.0", "R SIGNER", "S SIGNER", "DIRECTOR", "PUNE"}),
            If(payment, String.Join("^", {"SP", "AAAPE1234E", "EMPLOYEE ONE", "2 SIDE ROAD", "", "", "", "", "900000", "", "", "F", "59800", "59800", "", "QRCPT0004", "", "", "", "", "", "",
                              "59800", "0510001", "00017", ay & "-01-07", "F", "", "", "", certificate, "6"}))})
        Return text
    End Function

    ' EMPLOYEE ONE's year in the 24Q return: the fourth quarter (from the client list's Q4 label) and
    ' its annual salary computation (F12), saved with F5, with the tax deducted and deposited.
    ' Returns the year.
    Public Function SaveSalaryYear(tax As Integer) As String
        Dim fy = Ui.Run(Function() Field(Of ComboBox)(List(), "cboFY").Text)
        Dim q4 = SaveQuarter("lbl24Q4_Click", "frmSalaryTDSComputation", tax,
                             Sub(sheet, year)
                                 sheet.Cells(2, 1).Value = "EMPLOYEE ONE"
                                 sheet.Cells(2, 5).Value = "AAAPE1234E"
                                 sheet.Cells(0, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(1, 1).Value = "15/01/" & year.Substring(5, 4)
                                 sheet.Cells(4, 1).Value = "192A"
                                 sheet.Cells(5, 1).Value = 900000
                                 sheet.Cells(2, 3).Value = tax
                             End Sub)
        Ui.Run(Sub() Click(q4, "btnF12_Click"))
        SaveAnnualRow(fy, 900000)
        Return fy
    End Function

    ' A salary row of EMPLOYEE ONE for the year, typed into the open annual salary computation and
    ' saved with F5.
    Public Sub SaveAnnualRow(fy As String, salary As Integer)
        Dim annual = OpenForm("frmAnnualSalaryComputationFY1819")
        Ui.Run(Sub()
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(annual, "sprEntry_Sheet1")
                   sheet.Cells(0, 1).Value = "EMPLOYEE ONE"
                   sheet.Cells(1, 1).Value = "Others"
                   sheet.Cells(2, 1).Value = "AAAPE1234E"
                   sheet.Cells(4, 1).Value = "01/04/" & fy.Substring(0, 4)
                   sheet.Cells(5, 1).Value = "31/03/" & fy.Substring(5, 4)
                   sheet.Cells(6, 1).Value = salary
                   Click(annual, "btnF5_Click")
               End Sub)
    End Sub
End Module
