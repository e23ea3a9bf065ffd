' Opens the NSDL TIN login page in an Internet Explorer window driven through COM, waits for it to
' finish loading, fills in the user ID from the form's text box and brings that window to the
' front. If the page has not loaded after about 50 seconds, any open window on the same site is
' closed and a new browser is started.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Syncfusion.Pdf.Security
Imports Syncfusion.XlsIO
Imports System
Imports System.Drawing.Graphics
Imports System.Net.Security
Imports Newtonsoft.Json.Linq
Imports RestSharp
Imports System.Math
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Newtonsoft.Json
Imports SHDocVw
Imports Microsoft.mshtml
Imports TPITTDSTools
Imports OpenQA.Selenium
Partial Public Class frmOnlineUpload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Win32 call used at the end of NSDLLogin, with the browser's HWND, to put the browser window
    ''' in front of this form.
    ''' </summary>
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Private Sub NSDLLogin()
        On Error GoTo Err1
        MsgBox("This will redirect you to NSDL website. Software is linking you to the link provided by NSDL and only populating the required data so that user no need to type it. In case of any error on website you are requested to contact NSDL Helpdesk. ")
        Dim ie As Object = Nothing
        ie = CreateObject("InternetExplorer.Application")
        With ie
            .left = 0
            .top = 0
            .width = MDIParent1.Width
            .height = MDIParent1.Height
        End With
        ' From here on, failing steps are skipped and the sub carries on, so Err1 only catches
        ' errors raised while creating and sizing the browser.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        ie.Visible = True
        ie.AddressBar = True
        ie.Navigate("https://onlineservices.tin.egov-nsdl.com/TIN/JSP/security/Login.jsp")
        Dim cnt As Long
        cnt = 0
        ' Spins with DoEvents and no sleep, which keeps the form responsive while the browser is
        ' busy.
        While ie.Busy
            System.Windows.Forms.Application.DoEvents()
        End While
NSDLLogin_Retry:
        ' readyState 4 is READYSTATE_COMPLETE. Each pass waits 100 ms, so 500 passes give the
        ' page about 50 seconds.
        While Not ie.readyState = 4
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            cnt = cnt + 1
            If cnt > 500 Then
                ' The counter is reset so the new browser gets another full wait before the next
                ' retry.
                cnt = 0
                Dim shellWindows1 As SHDocVw.ShellWindows
                shellWindows1 = New SHDocVw.ShellWindows
                Dim IEbrowser As SHDocVw.InternetExplorer
                For Each IEbrowser In shellWindows1
                    If IEbrowser.LocationURL.StartsWith("https://onlineservices.tin.egov-nsdl.com") Then
                        IEbrowser.Stop()
                        IEbrowser.Quit()
                    End If
                Next
                ie = New SHDocVw.InternetExplorerMedium
                ie.visible = True
                ie.left = 0
                ie.top = 0
                ie.Width = My.Computer.Screen.WorkingArea.Width
                ie.Height = My.Computer.Screen.WorkingArea.Height
                ie.Navigate("https://onlineservices.tin.egov-nsdl.com/TIN/JSP/security/Login.jsp")
                GoTo NSDLLogin_Retry
            End If
        End While
        While ie.Busy
            System.Windows.Forms.Application.DoEvents()
        End While
        ' This wait has no counter, so it only ends when the page reaches readyState 4.
        While Not ie.readyState = 4
            System.Windows.Forms.Application.DoEvents()
        End While

        ie.Document.Forms("logonForm").elements("userid").Value = txtUserID.Text
        ' Calling onchange lets the page's scripts react as though the ID had been typed. This
        ' needs a form named logonForm with a userid element.
        ie.Document.Forms("logonForm").elements("userid").onchange()

        SetForegroundWindow(New IntPtr(CLng(ie.HWND)))
        Cursor = Cursors.Default
NSDLLogin_Exit:
        Exit Sub
Err1:
        MsgBox("Error at frmOnlineUpload : NSDLLogin" & vbCrLf & Err.Description, vbInformation)
        Resume NSDLLogin_Exit
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
