' Queries a remote product-version endpoint. When the published version differs from the running
' one, or a manual check was requested, it calls Updater.Update with the download link while a
' tray balloon is shown. The reply is JSON whose Data field is itself JSON, and inside that
' UpdateDetails is a third JSON string, so three deserialisations run in order. The innermost
' details fill shared variables with messages, links, tool flags and the path of a downloaded
' notification image. Any exception is caught at the outer level.
Imports System.IO
Imports Newtonsoft.Json

Public Class clsAutoUpdate
    Public Shared Function CheckForUpdate() As Boolean
        Try
            Dim webClient As New System.Net.WebClient
            Dim reader As StreamReader
            Dim responseProductVersion As APIResp = Nothing
            Dim objProductDetails As DownloadProductLink = Nothing
            Dim objUpdateDetails As UpdateDetsils = Nothing
            Dim strData As String
            Dim strUrl As String
            strUrl = "https://crm.vendor.example/api/productversion?productname=TaxPro%20e-TDS&type=AutoUpdate"
            ' The Finally disposes the reader and client even if OpenRead or ReadToEnd throws;
            ' reader is still Nothing when OpenRead fails, hence the check.
            Try
                reader = New StreamReader(webClient.OpenRead(strUrl))
                strData = reader.ReadToEnd()
            Finally
                If reader IsNot Nothing Then reader.Dispose()
                webClient.Dispose()
            End Try
            responseProductVersion = JsonConvert.DeserializeObject(Of APIResp)(strData)
            ' Only a Status_cd of "1" proceeds; any other status leaves every shared value as it
            ' was.
            If responseProductVersion.Status_cd = "1" Then
                objProductDetails = JsonConvert.DeserializeObject(Of DownloadProductLink)(responseProductVersion.Data)
                strOnlineVersion = objProductDetails.Version
                strUpdateLink = objProductDetails.ProductLink
                ' Plain string inequality, not a version ordering, so an online version lower than
                ' strSWversion also triggers an update. blnUpdateManually forces the update and is
                ' cleared here so the force applies once.
                If strSWversion <> strOnlineVersion Or blnUpdateManually = True Then
                    blnUpdateManually = False
                    ' The balloon stays visible while Updater.Update runs on this thread, and the
                    ' Finally hides and disposes the icon even when the update throws.
                    Dim _notify As New NotifyIcon
                    Try
                        _notify.Icon = System.Drawing.SystemIcons.Application
                        _notify.BalloonTipTitle = "TaxPro Auto Update"
                        _notify.BalloonTipText = "Update available." & vbCrLf & "Trying to Download and Install new Version TaxPro e-TDS " & strOnlineVersion & " in background."
                        _notify.BalloonTipIcon = ToolTipIcon.Info
                        _notify.Visible = True
                        _notify.ShowBalloonTip(30)
                        Dim isUpdated As Boolean = TaxProUpdate.Updater.Update(strUpdateLink)
                    Finally
                        _notify.Visible = False
                        _notify.Dispose()
                    End Try
                End If
                ' Each field below overwrites its shared variable only when non-empty, so earlier
                ' values survive an empty field; the two tool flags are assigned unconditionally.
                If Not String.IsNullOrEmpty(objProductDetails.UpdateDetails) Then
                    objUpdateDetails = JsonConvert.DeserializeObject(Of UpdateDetsils)(objProductDetails.UpdateDetails)
                    If Not String.IsNullOrEmpty(objUpdateDetails.ChangesInVersion) Then
                        strUpdateMsg = objUpdateDetails.ChangesInVersion
                    End If

                    If Not String.IsNullOrEmpty(objUpdateDetails.NewChangeLink) Then
                        strNewChangeLink = objUpdateDetails.NewChangeLink
                    End If

                    If Not String.IsNullOrEmpty(objUpdateDetails.DefaultMsg) Then
                        strDefaultMsg = objUpdateDetails.DefaultMsg
                    End If
                    TaxProToolEnabled = objUpdateDetails.TaxProToolEnabled
                    TracesToolEnabled = objUpdateDetails.TracesToolEnabled
                    If Not String.IsNullOrEmpty(objUpdateDetails.NotificationLink) Then
                        Try
                            ' The image is saved under a new GUID name in the temp folder, with
                            ' its extension taken from the URL path or defaulting to .png; a path
                            ' ending in banner.jpg becomes "<guid>.jpg". Any failure in parsing or
                            ' downloading leaves strDefaultLink empty instead of aborting the
                            ' rest.
                            Dim uri As New Uri(objUpdateDetails.NotificationLink)
                            Dim ext As String = Path.GetExtension(uri.LocalPath)
                            If String.IsNullOrWhiteSpace(ext) Then ext = ".png"
                            Dim tempImagePath As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ext)

                            Using wc As New Net.WebClient()
                                wc.DownloadFile(objUpdateDetails.NotificationLink, tempImagePath)
                            End Using
                            strDefaultLink = tempImagePath
                        Catch
                            strDefaultLink = ""
                        End Try
                    End If

                    If Not String.IsNullOrEmpty(objUpdateDetails.NotificationMsg) Then
                        strDefaultLinkDescription = objUpdateDetails.NotificationMsg
                    End If

                    If Not String.IsNullOrEmpty(objUpdateDetails.PopupMsg) Then
                        PopupMsg = objUpdateDetails.PopupMsg
                    End If
                    If Not String.IsNullOrEmpty(objUpdateDetails.PopupLink) Then
                        PopupLink = objUpdateDetails.PopupLink
                    End If
                    If Not String.IsNullOrEmpty(objUpdateDetails.ScrollingMsg) Then
                        ScrollingMsg = objUpdateDetails.ScrollingMsg
                    End If

                    ' Puts the change notes above the default message: notes "A" and default "B"
                    ' give "A", CRLF, "B". If only one of them is set, the line break is still
                    ' included, e.g. "A" followed by CRLF.
                    If strUpdateMsg <> "" Or strDefaultMsg <> "" Then
                        strDefaultMsg = strUpdateMsg & vbCrLf & strDefaultMsg
                    End If
                    ' A value of exactly one space is treated as no message.
                    If strDefaultMsg = " " Then
                        strDefaultMsg = ""
                    End If
                End If
            End If
        Catch ex As Exception
            ' Three connectivity failures are recognised by their exact message text and ignored
            ' silently; any other error is shown in a message box. Inside this Catch,
            ' Err.Description holds the caught exception's message.
            If (Err.Description = "The remote name could not be resolved: 'crm.vendor.example'" Or Err.Description = "Unable to connect to the remote server" Or Err.Description = "Error: NameResolutionFailure") Then
            Else
                MsgBox(Err.Description)
            End If
        End Try
    End Function
End Class
