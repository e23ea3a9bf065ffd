' Drives the deductee grid on the deductee master form. It saves and reloads rows, switches which
' columns show for each return type, and searches. It also adds and deletes rows, prints or
' exports the grid, opens the TRACES pages in an automated browser, and fills a deductee's name
' from a PAN lookup web service. Every return-type option handler hides or shows grid columns by
' fixed index, clears blnChange and reloads the rows through LoadDeducteeMaster with an empty
' search string. blnChange is the shared unsaved-edit flag: grid edits, the column-1 button and
' successful name lookups set it. blnStop lets the bulk PAN lookup be ended between rows.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports system.IO
Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves, shows Label11, then reloads the full grid so it shows what was stored. If
    ''' SaveDeducteeMaster raises, the handler reports it and skips both the label and the reload.
    ''' </summary>
    Private Sub SaveData()
        On Error GoTo LineError

        Call SaveDeducteeMaster()
        
        Label11.Visible = True
        Call LoadDeducteeMaster("")

Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : SaveData" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub optSalary_CheckedChanged(sender As Object, e As EventArgs) Handles optSalary.CheckedChanged
        On Error GoTo LineError
        ' This runs on both checking and unchecking. So moving away from Salary puts back the
        ' generic heading on column 20, and only a checked Salary replaces it with "Aadhar" below.
        sprDeducteeMaster_Sheet1.Columns.Item(20).Label = "Contact Number / Mobile No"
        If optSalary.Checked = True Then

            ' The grid is rebuilt by the reload at the end, so edits made before the switch stop
            ' counting as pending changes.
            blnChange = False
            sprDeducteeMaster_Sheet1.Columns.Item(2).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(3).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(11).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(12).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(13).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(14).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(15).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(16).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(17).Visible = True
            ' Salary shows columns 2, 3, 11 to 17, 19 and 20, and hides 18, 21 and 22. Unlike the
            ' other return types, it does not clear chkDontHaveTRACESID.
            sprDeducteeMaster_Sheet1.Columns.Item(18).Visible = False  'Non Resident
            sprDeducteeMaster_Sheet1.Columns.Item(19).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(20).Label = "Aadhar"
            sprDeducteeMaster_Sheet1.Columns.Item(20).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(21).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(22).Visible = False
            ' An empty search string reloads without the text filter that picSearch_Click passes.
            Call LoadDeducteeMaster("")
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : optSalary_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub optTCS_CheckedChanged(sender As Object, e As EventArgs) Handles optTCS.CheckedChanged
        On Error GoTo LineError
        If optTCS.Checked = True Then
            sprDeducteeMaster_Sheet1.Columns.Item(2).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(3).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(11).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(12).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(13).Visible = True
            ' TCS hides the salary-only columns 14 and 15 along with 18 to 22. The resulting
            ' column set is identical to Non-Salary.
            sprDeducteeMaster_Sheet1.Columns.Item(14).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(15).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(16).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(17).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(18).Visible = False  'Non Resident
            sprDeducteeMaster_Sheet1.Columns.Item(19).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(20).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(21).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(22).Visible = False
            ' Each non-salary return type clears this check box before reloading.
            chkDontHaveTRACESID.Checked = False
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : optTCS_CheckedChanged" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub optNonSalary_CheckedChanged(sender As Object, e As EventArgs) Handles optNonSalary.CheckedChanged
        On Error GoTo LineError
        If optNonSalary.Checked = True Then
            sprDeducteeMaster_Sheet1.Columns.Item(2).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(3).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(11).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(12).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(13).Visible = True
            ' Same visible set as TCS: 2, 3, 11 to 13, 16 and 17.
            sprDeducteeMaster_Sheet1.Columns.Item(14).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(15).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(16).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(17).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(18).Visible = False  'Non Resident
            sprDeducteeMaster_Sheet1.Columns.Item(19).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(20).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(21).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(22).Visible = False
            chkDontHaveTRACESID.Checked = False
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : optNonSalary_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub optNonResidence_CheckedChanged(sender As Object, e As EventArgs) Handles optNonResidence.CheckedChanged
        On Error GoTo LineError
        If optNonResidence.Checked = True Then
            sprDeducteeMaster_Sheet1.Columns.Item(2).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(3).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(11).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(12).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(13).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(14).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(15).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(16).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(17).Visible = True
            ' Non-resident starts from the Non-Salary set and additionally shows 18, 19 and 20.
            sprDeducteeMaster_Sheet1.Columns.Item(18).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(19).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(20).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(21).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(22).Visible = False
            chkDontHaveTRACESID.Checked = False
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : optNonResidence_CheckedChanged" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub rad26QB_CheckedChanged(sender As Object, e As EventArgs) Handles rad26QB.CheckedChanged
        On Error GoTo LineError
        If rad26QB.Checked = True Then
            ' 26QB hides 2, 3 and 11 to 18 and shows 19 to 22. It is the only return type here
            ' that shows columns 21 and 22.
            sprDeducteeMaster_Sheet1.Columns.Item(2).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(3).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(11).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(12).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(13).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(14).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(15).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(16).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(17).Visible = False
            sprDeducteeMaster_Sheet1.Columns.Item(18).Visible = False  'Non Resident
            sprDeducteeMaster_Sheet1.Columns.Item(19).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(20).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(21).Visible = True
            sprDeducteeMaster_Sheet1.Columns.Item(22).Visible = True
            chkDontHaveTRACESID.Checked = False
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : rad26QB_CheckedChanged" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click
        On Error GoTo LineError

        ' Passes the search box text as typed; trimming or case handling is left to
        ' LoadDeducteeMaster.
        Call LoadDeducteeMaster(txtSearch.Text)

Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : picSearch_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Sub BeforeLogin()

        ' In VB, comparing a String with Nothing is also true for an empty string. So a blank
        ' setting falls back to Chrome as well.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If

        ' Each call builds a new driver and stores it in the shared driver field, replacing the
        ' previous reference.
        driver = New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")

        Dim strUser As String = lblLoginUserID.Text
        Dim strPass As String = lblLoginPassword.Text
        ' Fills the userId, psw and tanpan fields of the PAN verification page from the login
        ' labels. The page must already expose those element IDs when this runs.
        driver.PerformsendKeysById("userId", strUser)
        driver.PerformsendKeysById("psw", strPass)
        driver.PerformsendKeysById("tanpan", lblLoginTAN.Text)

    End Sub

    Private Sub btnLoginToTRACES_Click(sender As Object, e As EventArgs) Handles btnLoginToTRACES.Click
        ' Same browser default as BeforeLogin, but this only opens the TRACES login screen and
        ' fills no fields.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        driver = New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://traces.tdscpc.gov.in/auth/login/loginScreen")

    End Sub

    Private Sub sprDeducteeMaster_Advance(sender As Object, e As AdvanceEventArgs) Handles sprDeducteeMaster.Advance
        ' Advance fires when keyboard navigation runs past the sheet's edge. Moving forward
        ' appends one blank row so data entry can continue without inserting rows by hand.
        If e.AdvanceNext = True Then
            sprDeducteeMaster_Sheet1.RowCount = sprDeducteeMaster_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprDeducteeMaster_ButtonClicked(sender As Object, e As EditorNotifyEventArgs) Handles sprDeducteeMaster.ButtonClicked
        On Error GoTo LineError
        ' Column 1 holds the verified flag. After a click, columns 4 and 5 turn green when it is
        ' set and pink when cleared.
        If e.Column = 1 Then
            blnChange = True
            ' Both the number 1 and Boolean True count as set, so the colouring works with either
            ' form of the cell value.
            If sprDeducteeMaster_Sheet1.Cells(e.Row, 1).Value = 1 Or sprDeducteeMaster_Sheet1.Cells(e.Row, 1).Value = True Then
                sprDeducteeMaster_Sheet1.Cells(e.Row, 4).BackColor = Color.LightGreen
                sprDeducteeMaster_Sheet1.Cells(e.Row, 5).BackColor = Color.LightGreen
            Else
                sprDeducteeMaster_Sheet1.Cells(e.Row, 4).BackColor = Color.LightPink
                sprDeducteeMaster_Sheet1.Cells(e.Row, 5).BackColor = Color.LightPink
            End If
        End If
Lineskip:
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : sprDeducteeMaster_ButtonClicked" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub btnLoginToTRACES_MouseHover(sender As Object, e As EventArgs) Handles btnLoginToTRACES.MouseHover
        ' Hover and leave handlers swap between the Image and BackgroundImage of
        ' frmAssesseeIndex.btnImage, which serves as the shared source for button skins.
        btnLoginToTRACES.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Prints the whole grid with the current assessee name as the heading text.
        Call PrintSpreadSheet(Me.sprDeducteeMaster, strAssesseeName, "GalreRen e-TDS")
    End Sub

    Private Sub btnExportToExcel_MouseHover(sender As Object, e As EventArgs) Handles btnExportToExcel.MouseHover
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExportToExcel_MouseLeave(sender As Object, e As EventArgs) Handles btnExportToExcel.MouseLeave
        btnExportToExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExportToExcel_Click(sender As Object, e As EventArgs) Handles btnExportToExcel.Click
        Call ExportSpreadsheetToExcel(Me.sprDeducteeMaster)
    End Sub

    Private Sub sprDeducteeMaster_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprDeducteeMaster.EditChange
        ' Any in-cell edit marks the grid as changed.
        blnChange = True
    End Sub

    Private Sub btnStopWaitCursor_MouseHover(sender As Object, e As EventArgs) Handles btnStopWaitCursor.MouseHover
        btnStopWaitCursor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnStopWaitCursor_MouseLeave(sender As Object, e As EventArgs) Handles btnStopWaitCursor.MouseLeave
        btnStopWaitCursor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnLoginToTRACES_MouseLeave(sender As Object, e As EventArgs) Handles btnLoginToTRACES.MouseLeave
        btnLoginToTRACES.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        If MsgBox("Do you want to delete this Row?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim RID As Long = 0
            Dim DID As Long = 0

            ' Column 0 holds the stored record ID. Val of a blank cell gives 0, so a row that was
            ' never saved fails the test below, and neither the database nor the grid changes.
            DID = Val(sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 0).Value)
            ' RID is never assigned after its declaration, so only DID decides whether the delete
            ' runs.
            If RID = 0 And DID > 0 Then
                Dim sSql As String = ""
                Dim strTableName As String = ""

                strTableName = "TDS_DeducteeDetails"
                sSql = "Delete From " & strTableName & " Where ID=" & DID

                ' The database row is removed first; the grid row is dropped only if RunSql
                ' returns without raising.
                Connect.RunSql(sSql)
                sprDeducteeMaster_Sheet1.RemoveRows(sprDeducteeMaster_Sheet1.ActiveRowIndex, 1)

            End If
            MsgBox("Deletion Process Completed Successfully.")
        End If

    End Sub


    Private Sub UpdateNameFromPANToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim strName As String
        ' The PAN in column 5 must pass CheckPan before any network check. A name found by the
        ' lookup goes into column 4, and column 1 is set to True to mark the row as verified.
        If CheckPan(sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 5).Text) = True Then
            If PAN.IsConnectionAvailable() Then
                strName = GetPANDet(sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 5).Text)
                ' An empty result means no name came back or the lookup failed. GetPANDet has
                ' already shown any message, so the row is left untouched.
                If strName <> "" Then
                    blnChange = True
                    sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 4).Text = strName
                    sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 1).Value = True
                End If
            Else
                MsgBox("Internet Connection Not Detected")
            End If
        Else
            MsgBox("Invalid PAN")
        End If
    End Sub

    ''' <summary>
    ''' Posts a SOAP request carrying the PAN and builds a display name from the reply. A caller
    ''' gets an empty string for any failure, including network, parse and missing-node errors. When
    ''' blnBulk is True, the error message box is suppressed so a bulk run over many rows is not
    ''' interrupted.
    ''' </summary>
    Private Function GetPANDet(strPAN As String, Optional blnBulk As Boolean = False) As String
        On Error GoTo LineError

        ' Setting the return value first means the exit through Lineskip after an error yields an
        ' empty string.
        GetPANDet = ""
        Dim myWebClient As New System.Net.WebClient
        myWebClient.Headers.Add("Content-Type", "application/soap+xml;  charset=utf-8")

        Dim requestHTMLData As Byte()
        ' ASCII encoding turns any non-ASCII character in strPAN into "?". A valid PAN is
        ' unaffected.
        requestHTMLData = System.Text.Encoding.ASCII.GetBytes("<soapenv:Envelope xmlns:soapenv=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:v=""http://incometaxindiaefiling.gov.in/ditws/JurisdictionalAO/v_1_0"">" & Environment.NewLine &
                                       "<soapenv:Header/>" & Environment.NewLine &
                                       "<soapenv:Body>" & Environment.NewLine &
                                       "<v:getJurisdictionalAORequest> " & Environment.NewLine &
                                       "<panNum>" & Environment.NewLine &
                                       "<panNum>" & strPAN & "</panNum>" & Environment.NewLine &
                                       "</panNum>" & Environment.NewLine &
                                       "</v:getJurisdictionalAORequest>" & Environment.NewLine &
                                       "</soapenv:Body>" & Environment.NewLine &
                                        "</soapenv:Envelope>")

        Dim responseHTMLData As Byte() = myWebClient.UploadData("https://incometaxindiaefiling.gov.in/e-FilingWS/ditws/JurisdictionalAOInfo.wsdl", "POST", requestHTMLData)
        Dim doc As New System.Xml.XmlDocument
        ' The response is also decoded as ASCII before parsing, so non-ASCII characters in a
        ' returned name are replaced.
        doc.LoadXml(System.Text.Encoding.ASCII.GetString(responseHTMLData))

        Dim stFName As String = ""
        If doc.ChildNodes.Count > 0 Then

            Dim strTextVal As String
            Dim strName As String
            ' Walks a fixed path of first children: the document's first node, its second child,
            ' then the first child twice. The fields are read from there. Any other reply shape
            ' makes an index fail and lands in LineError.
            For intNodeCount As Integer = 0 To doc.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes.Count - 1
                strTextVal = doc.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(intNodeCount).InnerText
                strName = doc.ChildNodes(0).ChildNodes(1).ChildNodes(0).ChildNodes(0).ChildNodes(intNodeCount).LocalName
                ' Parts are joined with single spaces, and the space is left off when nothing
                ' precedes a part. For example, firstName absent, middleName "R" and surName "K"
                ' give "R K", while firstName "A" and surName "B" give "A B".
                Select Case strName
                    Case "firstName"
                        stFName = strTextVal
                    Case "middleName"
                        If stFName <> "" Then
                            stFName = stFName & " " & strTextVal
                        Else
                            stFName = strTextVal
                        End If
                    Case "surName"
                        If stFName <> "" Then
                            stFName = stFName & " " & strTextVal
                        Else
                            stFName = strTextVal
                        End If
                    Case "error"
                        ' An error element is shown even in bulk mode, because blnBulk only
                        ' governs the message in LineError.
                        MsgBox(strTextVal)
                End Select
            Next
        End If

        Return stFName
Lineskip:
        Exit Function
LineError:
        If blnBulk = False Then
            MsgBox("Incorrect PAN / Please Provide Correct PAN / PAN Does Not Exist")
        End If
        Resume Lineskip
    End Function

    Private Sub UpdateNameFromPANForAllRowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error GoTo LineError
        ' Wait cursor and blnStop are reset here and again at Lineskip. The early stop path below
        ' restores only the cursor, which is why blnStop is cleared at the start of each run.
        Me.Cursor = Cursors.WaitCursor
        blnStop = False

        Dim intRow As Integer
        Dim strPAN As String
        Dim strName As String
        ' NonEmptyRowCount bounds the loop, so blank rows after the last filled row are never
        ' visited.
        For intRow = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If blnStop = True Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' DoEvents keeps the form responsive between network calls and lets events that set
            ' blnStop run before the next row is checked.
            Application.DoEvents()
            strPAN = ""
            strPAN = sprDeducteeMaster_Sheet1.Cells(intRow, 5).Text.Trim.ToUpper
            ' The placeholder values PANAPPLIED, PANINVALID and PANNOTAVBL, and blank cells, are
            ' skipped without colouring or lookup.
            If strPAN <> "PANAPPLIED" And strPAN <> "PANINVALID" And strPAN <> "PANNOTAVBL" And strPAN <> "" Then
                lblStatus.Text = "Checking Row. No. : " & (intRow + 1).ToString & " -  PAN : " & strPAN
                If CheckPan(strPAN) = True Then
                    strName = GetPANDet(strPAN, True)
                    If strName <> "" Then
                        blnChange = True
                        sprDeducteeMaster_Sheet1.Cells(intRow, 1).Value = True
                        ' Success turns both the PAN and name cells green. A failed lookup or a
                        ' PAN rejected by CheckPan turns both pink, so after a run every checked
                        ' row shows its outcome.
                        sprDeducteeMaster_Sheet1.Cells(intRow, 5).BackColor = Color.LightGreen
                        sprDeducteeMaster_Sheet1.Cells(intRow, 4).Text = strName
                        sprDeducteeMaster_Sheet1.Cells(intRow, 4).BackColor = Color.LightGreen
                    Else
                        sprDeducteeMaster_Sheet1.Cells(intRow, 4).BackColor = Color.LightPink
                        sprDeducteeMaster_Sheet1.Cells(intRow, 5).BackColor = Color.LightPink
                    End If
                Else
                    sprDeducteeMaster_Sheet1.Cells(intRow, 4).BackColor = Color.LightPink
                    sprDeducteeMaster_Sheet1.Cells(intRow, 5).BackColor = Color.LightPink
                End If

            End If
        Next
        MsgBox("Process Completed Successfully")
Lineskip:
        Me.Cursor = Cursors.Default
        blnStop = False
        Exit Sub
LineError:
        MsgBox("Error at frmDeducteeMaster : UpdateNameFromPANForAllRowToolStripMenuItem_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Lineskip
    End Sub

    Private Sub InsertBulkRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertBulkRowToolStripMenuItem.Click
        On Error GoTo Lineerror

        Dim intInsertRow As Integer
        ' InputBox returns text that is converted implicitly to Integer. Cancel, blank or
        ' non-numeric input raises a conversion error that Lineerror swallows silently. Zero or a
        ' negative number changes nothing, and entering 5 on a 20-row sheet gives 25 rows, all
        ' appended at the end.
        intInsertRow = InputBox("How many Rows you want to Insert? (Numer of Rows Inserted will be insertered at last", "Deductee Master", , , )
        If intInsertRow > 0 Then
            sprDeducteeMaster_Sheet1.RowCount = sprDeducteeMaster_Sheet1.RowCount + intInsertRow
        End If

Lineskip:
        Exit Sub
Lineerror:
        Resume Lineskip
    End Sub

End Class
