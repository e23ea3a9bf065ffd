' Shared steps of the return tests: an assessee made through the client list's own buttons, the
' returns opened by the client list's quarter labels, and the open child forms.
Public Module Returns
    Public Function List() As Form
        Return DefaultForm("frmAssesseeIndex")
    End Function

    Public Sub Click(owner As Object, name As String)
        Invoke(owner, name, owner, EventArgs.Empty)
    End Sub

    ''' <summary>Adds an assessee through the client list and selects it; returns its number.</summary>
    Public Function NewAssessee() As String
        Program.Start()
        Dim n = (DateTime.Now.Ticks \ 10000 Mod 100000).ToString("00000")
        Dim pan = "ZQXPR" & n.Substring(1) & "K"
        Dim tan = "PNEZ" & n & "Q"
        Ui.Run(Sub()
                   Click(List(), "btnAdd_Click")
                   Field(Of Control)(List(), "txtPAN").Text = pan
                   Field(Of Control)(List(), "txtTAN").Text = tan
                   Field(Of Control)(List(), "txtFName").Text = "Return"
                   Field(Of Control)(List(), "txtLName").Text = "Deductor"
                   Field(Of Control)(List(), "txtCity").Text = "Pune"
                   Click(List(), "btnSave_Click")
               End Sub)
        Dim no = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Assert.False(String.IsNullOrEmpty(no), "assessee not saved; messages: " & String.Join(" | ", Ui.Messages))
        Ui.Run(Sub()
                   Dim lst = Field(Of ListView)(List(), "lstList")
                   Field(Of Control)(List(), "txtSearch").Text = ""
                   For Each item As ListViewItem In lst.Items
                       item.Selected = (item.SubItems(2).Text = no)
                   Next
                   Click(List(), "lstList_Click")
               End Sub)
        Return no
    End Function

    ''' <summary>The open child window of the main form whose class is named so.</summary>
    Public Function OpenForm(typeName As String) As Form
        Return Ui.Run(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name = typeName))
    End Function

    Public Sub CloseForm(typeName As String)
        Ui.Run(Sub()
                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = typeName).ToList()
                       f.Close()
                   Next
               End Sub)
    End Sub
End Module
