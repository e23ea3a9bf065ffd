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
        Dim no = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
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
    ''' A 26Q first quarter (Original) entered through its form from the client list: two deductee
    ''' rows of SUPPLIER ONE (194C, 50000 with 6000 tax and 30000 with 1500 tax), a challan prepared
    ''' for them (right-click menu), then its deposit of 10000 typed in (bank 0510001, challan
    ''' 00017) and saved. Returns the year of the return.
    ''' </summary>
    Public Function Save26QQuarter() As String
        Ui.Run(Sub() Click(List(), "lbl26Q1_Click"))
        Dim f = OpenForm("frmNonSalaryTDS")
        Dim fy = Ui.Run(Function() Field(Of Control)(f, "lblFY").Text)
        Dim before = Ui.DialogHandler
        ' The challan date asked for (an input box) is left at its default, today.
        Ui.DialogHandler = Function(d As Form)
                               If Not d.Controls.Cast(Of Control)().Any(Function(c) TypeOf c Is TextBox) Then Return before(d)
                               d.Close()
                               Return True
                           End Function
        Try
            Ui.Run(Sub()
                       For Each row In {({50000, 6000}), ({30000, 1500})}
                           Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                           sheet.Cells(2, 1).Value = "SUPPLIER ONE"
                           sheet.Cells(4, 5).Value = "AAAPS1234S"
                           sheet.Cells(0, 1).Value = "15/05/" & fy.Substring(0, 4)
                           sheet.Cells(1, 1).Value = "15/05/" & fy.Substring(0, 4)
                           sheet.Cells(3, 1).Value = "Payment of contractors and sub contractors u/s -194C"
                           sheet.Cells(4, 1).Value = row(0)
                           sheet.Cells(3, 3).Value = row(1)
                           Click(f, "btnF5_Click")
                       Next
                       Click(f, "btnF6_Click")
                       Click(f, "PrepareChallanForAllRecordToolStripMenuItem_Click")
                       Dim ch = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprChallan_Sheet1")
                       ch.Cells(0, 4).Value = 10000
                       ch.Cells(0, 10).Value = 10000
                       ch.Cells(0, 12).Value = "0510001"
                       ch.Cells(0, 13).Value = "00017"
                       ch.Cells(0, 14).Value = "07/06/" & fy.Substring(0, 4)
                       ch.Cells(0, 15).Value = "200"
                       Click(f, "btnF4_Click")
                   End Sub)
        Finally
            Ui.DialogHandler = before
        End Try
        Return fy
    End Function

    ''' <summary>The open child window of the main form whose class is named so.</summary>
    Public Function OpenForm(typeName As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName))
    End Function

    ''' <summary>Answers Mono's open or save file dialog with the given file name (its button: Open or Save).</summary>
    Public Function AnswerFileDialog(d As Form, fileName As String, button As String) As Boolean
        Dim all = New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c)
                                             all.Add(c)
                                             For Each k As Control In c.Controls : walk(k) : Next
                                         End Sub
        walk(d)
        Dim name = all.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        Dim ok = all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = button)
        If name Is Nothing OrElse ok Is Nothing Then Return False
        name.Text = fileName
        ok.PerformClick()
        Return True
    End Function
End Module
