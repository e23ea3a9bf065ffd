' Stand-in for the Windows certificate picker (X509Certificate2UI of System.Security, whose dialog
' Windows' crypto UI hosts and Mono lacks): a plain modal list of the certificates; the one chosen
' with OK is handed back, Cancel gives an empty collection.
Namespace System.Security.Cryptography.X509Certificates

    Public Enum X509SelectionFlag
        SingleSelection = 0
        MultiSelection = 1
    End Enum

    Public NotInheritable Class X509Certificate2UI
        Public Shared Function SelectFromCollection(certificates As X509Certificate2Collection, title As String, message As String, selectionFlag As X509SelectionFlag) As X509Certificate2Collection
            Dim list As New ListBox With {.Dock = DockStyle.Fill, .SelectionMode = If(selectionFlag = X509SelectionFlag.MultiSelection, SelectionMode.MultiExtended, SelectionMode.One)}
            For Each c As X509Certificate2 In certificates
                list.Items.Add(c.GetNameInfo(X509NameType.SimpleName, False) & "  (" & c.Thumbprint & ")")
            Next
            If list.Items.Count > 0 Then list.SelectedIndex = 0
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
            Dim dlg As New Form With {.Text = If(title, "Select a certificate"), .Width = 480, .Height = 300, .AcceptButton = ok, .CancelButton = cancel, .StartPosition = FormStartPosition.CenterScreen}
            dlg.Controls.AddRange(New Control() {list, ok, cancel, New Label With {.Text = message, .Dock = DockStyle.Top}})
            Dim chosen As New X509Certificate2Collection
            If dlg.ShowDialog() = DialogResult.OK Then
                For Each i As Integer In list.SelectedIndices
                    chosen.Add(certificates(i))
                Next
            End If
            dlg.Dispose()
            Return chosen
        End Function
    End Class
End Namespace
