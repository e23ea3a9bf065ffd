' Shows update details held in shared strings and lets the user open the change and download links
' or a local notification file. The load handler fills the labels and chooses the highlight
' message. If a default link names an existing file, the load handler swaps the panel contents for
' that image.
Imports System.Diagnostics

Public Class frmUpdate
    Private Sub lnlViewChanges_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlViewChanges.LinkClicked
        ' Any failure from Shell is ignored, so a click that cannot start explorer just does
        ' nothing.
        On Error Resume Next

        Shell("explorer " & strNewChangeLink, AppWinStyle.MaximizedFocus, False, 0)
    End Sub

    Private Sub lnlDownloadUpdates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlDownloadUpdates.LinkClicked
        On Error Resume Next

        Shell("explorer " & strUpdateLink, AppWinStyle.MaximizedFocus, False, 0)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lnlNotificationlink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnlNotificationlink.LinkClicked
        ' Only an existing file is opened, handed to the shell's default program; otherwise the
        ' click does nothing.
        If System.IO.File.Exists(strDefaultLink) Then
            Dim url As String = strDefaultLink
            Dim processStartInfo = New ProcessStartInfo() With {.FileName = url, .UseShellExecute = True}
            Process.Start(processStartInfo)
        End If
    End Sub
    Private Async Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblCurrentVersion.Text = strSWversion
        lblOnlineVersion.Text = strOnlineVersion
        lblLinkDescription.Text = strDefaultLinkDescription

        TextBackColor(pnlSecond)
        TextBackColor(lblHighlight)
        ' A height of 0 leaves height unlimited, so AutoSize wraps long text within the panel
        ' width minus 7 pixels.
        lblHighlight.MaximumSize = New System.Drawing.Size(pnlSecond.Width - 7, 0)
        lblHighlight.AutoSize = True
        ' An empty default message falls back to the update message.
        If strDefaultMsg <> "" Then
            lblHighlight.Text = strDefaultMsg
        Else
            lblHighlight.Text = strUpdateMsg
        End If

        ' This is exact text equality, so "1.0" and "1.00" still show the first panel.
        If lblCurrentVersion.Text = lblOnlineVersion.Text Then
            pnlFirst.Visible = False
        End If

        If strDefaultLink <> "" Then
            If System.IO.File.Exists(strDefaultLink) = True Then
                pnlFirst.Visible = False
                Panel1.Visible = False
                Panel2.Visible = False
                WebBrowser1.Visible = False
                lnlNotificationlink.Visible = False

                PictureBox1.Parent = pnlSecond
                PictureBox1.Dock = DockStyle.Fill
                PictureBox1.BringToFront()
                PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
                PictureBox1.Visible = True
                ' Copying into a new Bitmap lets the Using block dispose the one loaded from the
                ' file, releasing its handle.
                Using myBmp As New Bitmap(strDefaultLink)
                    PictureBox1.Image = New Bitmap(myBmp)
                End Using
            End If
        End If
    End Sub

End Class
