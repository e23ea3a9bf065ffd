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
