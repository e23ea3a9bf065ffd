' Disposes the form's designer components, and when the new-tax-year link is clicked, starts an
' executable in the startup folder before calling the exit handler.
Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "NewTaxYear"

    Private Sub lnkNewTAXYear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewTAXYear.LinkClicked

        ' If the executable is missing, the click does nothing and the form stays open.
        If IO.File.Exists(Application.StartupPath & "\TaxPro e-TDS.exe") Then

            System.Diagnostics.Process.Start(Application.StartupPath & "\TaxPro e-TDS.exe")
            btnExit_Click(Nothing, Nothing)

        End If

    End Sub

#End Region

End Class
