' Handles the context-menu actions of the deductee grid. One action imports deductee rows from
' older Access databases into TDS_DeducteeDetails for the current assessee, and another deletes a
' typed range of rows from both the grid and the database. Others tick or untick the PAN-verified
' mark, which is column 1, with its timestamp text in column 24. The last drives the WebBrowser1
' control row by row through online PAN verification. The handlers share form state: blnChange
' flags unsaved grid edits, blnOnlyPANVerification and blnPANVerificationProcess mark a
' verification run, and intCount counts verifications within one login session.
Imports Microsoft.Win32
Partial Public Class frmDeducteeMaster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the import from three sources: the registry gives the database folder, the old
    ''' DeducteeDetails rows give the data, and the current assessee's TDS_DeducteeDetails table is
    ''' the target written back through UpdateDataSet.
    ''' </summary>
    Private Sub ImportMasterFromOldAccessDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportMasterFromOldAccessDatabaseToolStripMenuItem.Click
        ' Errors in the registry lookups are ignored, so a missing key leaves the path empty and
        ' the method leaves at the empty-path check.
        On Error Resume Next

        Dim blnServerSetup As Boolean
        Dim blnClientSetup As Boolean
        ' A "Client" installation reads the TPDBPathServer value; "Server" and any other or
        ' missing value read TPDBPath.
        If Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\TaxPro Forms", "Forms Installation", "") = "Server" Then
            blnServerSetup = True
        ElseIf Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\TaxPro Forms", "Forms Installation", "") = "Client" Then
            blnClientSetup = True
        End If

        If blnClientSetup Then
            txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPathServer", "")
        Else
            If blnServerSetup Then
                txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPath", "")
            Else
                txtDBPath.Text = Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\Shared", "TPDBPath", "")
            End If
        End If

        ' From here on, any error jumps to L2, which reports it and resumes at L0 so that the
        ' connections that were opened get closed.
        On Error GoTo L2
        If txtDBPath.Text = "" Then
            Exit Sub
        End If
        ' These start as Nothing so the cleanup at L0 can tell which objects were actually created
        ' before an error.
        Dim cnPayroll As OleDb.OleDbConnection = Nothing
        Dim cnPayrollServer As OleDb.OleDbConnection = Nothing
        Dim cnFormsServer As OleDb.OleDbConnection = Nothing
        Dim drTemp As OleDb.OleDbDataReader = Nothing
        If MsgBox("This will import the Deductee Master from Database Path " & txtDBPath.Text & " as set in TaxPro Confuguration Manager. Do you want to Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cnPayroll = New OleDb.OleDbConnection
            cnPayrollServer = New OleDb.OleDbConnection
            cnFormsServer = New OleDb.OleDbConnection
            Dim strConnectString As String

            ' The three .mdb files are expected in the configured folder; if any open fails, the
            ' import stops at L2 before anything is read.
            strConnectString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\Assessee.mdb;Jet OLEDB:Database Password=ASSESSEE_DB_PASSWORD_PLACEHOLDER;"
            cnPayroll.ConnectionString = strConnectString
            cnPayroll.Open()

            strConnectString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\TPForms.mdb;Jet OLEDB:Database Password=FORMS_DB_PASSWORD_PLACEHOLDER;"
            cnPayrollServer.ConnectionString = strConnectString
            cnPayrollServer.Open()

            strConnectString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtDBPath.Text & "\TPAdmin.mdb;Jet OLEDB:Database Password=FORMS_DB_PASSWORD_PLACEHOLDER;"
            cnFormsServer.ConnectionString = strConnectString
            cnFormsServer.Open()

            Dim daPayroll As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet
            Dim dt As New DataTable
            Dim dr As DataRow

            ' The current assessee's stored rows are loaded first, so dt carries the target schema
            ' and the imported rows are appended alongside the existing ones.
            Dim strsql As String = "Select * From TDS_DeducteeDetails Where AssesseeNo = " & lnAssesseeNo.ToString
            daPayroll = New SqlClient.SqlDataAdapter(strsql, cnTPTDS)
            daPayroll.Fill(ds, "DeducteeMasterNew")
            dt = ds.Tables("DeducteeMasterNew")

            Dim cmPayroll As New OleDb.OleDbCommand
            ' The old assessee number comes from the index form's label through Val, so a
            ' non-numeric label queries AssesseeNo=0.
            strsql = "Select * From DeducteeDetails Where AssesseeNo=" & Val(frmAssesseeIndex.lblOldAssesseeNo.Text).ToString
            cmPayroll = New OleDb.OleDbCommand(strsql, cnPayrollServer)
            drTemp = cmPayroll.ExecuteReader()
            Do While drTemp.Read()
                dr = dt.NewRow
                ' Each imported row is re-keyed to the current assessee rather than the old
                ' number.
                dr("AssesseeNo") = lnAssesseeNo
                ' DBNull becomes an empty string; only name and PAN are trimmed, while the address
                ' and other text columns keep their spacing.
                dr("DeducteeName") = IIf(IsDBNull(drTemp("DeducteeName")), "", drTemp("DeducteeName")).ToString.Trim
                dr("PAN") = IIf(IsDBNull(drTemp("PAN")), "", drTemp("PAN")).ToString.Trim
                dr("Address1") = IIf(IsDBNull(drTemp("Address1")), "", drTemp("Address1")).ToString
                dr("Address2") = IIf(IsDBNull(drTemp("Address2")), "", drTemp("Address2")).ToString
                dr("Address3") = IIf(IsDBNull(drTemp("Address3")), "", drTemp("Address3")).ToString
                dr("FormNo") = IIf(IsDBNull(drTemp("FormNo")), "", drTemp("FormNo")).ToString
                dr("Pin") = IIf(IsDBNull(drTemp("Pin")), "", drTemp("Pin")).ToString
                ' The source table's ID is stored as DeducteeID, keeping a reference to the old
                ' record.
                dr("DeducteeID") = IIf(IsDBNull(drTemp("ID")), "", drTemp("ID")).ToString
                dr("Status") = IIf(IsDBNull(drTemp("Status")), "", drTemp("Status")).ToString
                ' The source table may lack this column and the ones checked after it. Each is
                ' looked up in the reader's schema table and, when absent, gets an empty value
                ' instead of failing on the field lookup.
                If drTemp.GetSchemaTable.Select("ColumnName='Sex'").Length > 0 Then
                    dr("Sex") = IIf(IsDBNull(drTemp("Sex")), "", drTemp("Sex")).ToString
                Else
                    dr("Sex") = ""
                End If
                If drTemp.GetSchemaTable.Select("ColumnName='DOB'").Length > 0 Then
                    dr("DOB") = IIf(IsDBNull(drTemp("DOB")), "", drTemp("DOB")).ToString
                Else
                    dr("DOB") = ""
                End If
                If drTemp.GetSchemaTable.Select("ColumnName='Designation'").Length > 0 Then
                    dr("Designation") = IIf(IsDBNull(drTemp("Designation")), "", drTemp("Designation")).ToString
                Else
                    dr("Designation") = ""
                End If
                If drTemp.GetSchemaTable.Select("ColumnName='JoiningDate'").Length > 0 Then
                    dr("JoiningDate") = IIf(IsDBNull(drTemp("JoiningDate")), "", drTemp("JoiningDate")).ToString
                Else
                    dr("JoiningDate") = ""
                End If
                If drTemp.GetSchemaTable.Select("ColumnName='LeavingDate'").Length > 0 Then
                    dr("LeavingDate") = IIf(IsDBNull(drTemp("LeavingDate")), "", drTemp("LeavingDate")).ToString
                Else
                    dr("LeavingDate") = ""
                End If
                If drTemp.GetSchemaTable.Select("ColumnName='Branch'").Length > 0 Then
                    dr("Branch") = IIf(IsDBNull(drTemp("Branch")), "", drTemp("Branch")).ToString
                Else
                    dr("Branch") = ""
                End If

                If drTemp.GetSchemaTable.Select("ColumnName='ResStatus'").Length > 0 Then
                    dr("ResStatus") = IIf(IsDBNull(drTemp("ResStatus")), "", drTemp("ResStatus")).ToString
                Else
                    dr("ResStatus") = ""
                End If

                If drTemp.GetSchemaTable.Select("ColumnName='PANVerified'").Length > 0 Then
                    ' Val turns the stored value into a number: "1" gives 1, while null or empty
                    ' gives 0.
                    dr("PANVerified") = Val(IIf(IsDBNull(drTemp("PANVerified")), "", drTemp("PANVerified")).ToString)
                Else
                    dr("PANVerified") = 0
                End If
                dt.Rows.Add(dr)
            Loop
            drTemp.Close()
            cmPayroll = Nothing

            ' The same select string is passed so the helper can write dt's added rows back to the
            ' table it came from.
            UpdateDataSet("Select * From TDS_DeducteeDetails Where AssesseeNo = " & lnAssesseeNo.ToString, dt)
            MsgBox("Data Imported Successfully")
            ' The grid is reloaded from the database just written, so no unsaved edits remain and
            ' the change flag is cleared.
            blnChange = False
            Call LoadDeducteeMaster("")
        End If
L0:
        ' Reached both after success and after an error; the reader is closed before its
        ' connection.
        If drTemp IsNot Nothing AndAlso Not drTemp.IsClosed Then drTemp.Close()
        If cnPayroll IsNot Nothing Then cnPayroll.Close()
        If cnPayrollServer IsNot Nothing Then cnPayrollServer.Close()
        If cnFormsServer IsNot Nothing Then cnFormsServer.Close()
        Exit Sub
L2:
        MsgBox("frmImportAssessee - btnImportData_Click : " & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Deletes a 1-based row range typed as "from-to". For example, "3 - 5" splits on the dash into
    ''' 3 and 5, giving a count of 3; the loop reads zero-based rows 2 to 4, and RemoveRows(2, 3)
    ''' drops them. Input without a dash or with non-numbers raises an error that goes to L1.
    ''' </summary>
    Private Sub DeleteBulkRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteBulkRowToolStripMenuItem.Click
        On Error GoTo L1
        Dim strTemp As String = ""
        Dim intFromRowIndex As Integer
        Dim strFullSplit(2) As String
        strFullSplit = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.0 - 5 "), "-")
        intFromRowIndex = strFullSplit(0)
        Dim intToRowIndex As Integer = CInt(strFullSplit(1))
        ' The upper bound is clamped to the filled rows: "2-99" with 10 filled rows becomes 2 to
        ' 10, a count of 9.
        If intToRowIndex > sprDeducteeMaster_Sheet1.NonEmptyRowCount Then
            strFullSplit(1) = sprDeducteeMaster_Sheet1.NonEmptyRowCount
            intToRowIndex = strFullSplit(1)
        End If
        intToRowIndex = intToRowIndex - intFromRowIndex + 1
        ' A reversed range such as "5-2" gives a negative count and cancels without asking.
        If intToRowIndex < 0 Then
            Exit Sub
        End If
        If MsgBox("Do you want to delete total " + intToRowIndex.ToString + " Rows ? It will also delete from the database, do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim i As Integer
            Dim lngID As Long
            Dim strTable As String
            ' Column 0 holds the database ID; rows with a blank or zero ID have not been stored,
            ' so they are left out of the SQL but still removed from the grid.
            For i = intFromRowIndex - 1 To (Val(strFullSplit(1)) - 1)
                lngID = Val(sprDeducteeMaster_Sheet1.Cells(i, 0).Value)
                If lngID > 0 Then
                    If strTemp = "" Then
                        strTemp = lngID.ToString
                    Else
                        strTemp = strTemp + ", " + lngID.ToString
                    End If
                End If
            Next
            If strTemp <> "" Then
                strTable = ""
                strTable = "TDS_DeducteeDetails"
                ' All collected IDs go into one DELETE with an IN list, e.g. "ID IN(12, 15, 18)".
                Dim strSQL As String = "Delete from " & strTable & " Where ID IN(" & strTemp & ")"
                RunSql(strSQL)
            End If
            ' Grid rows are removed after the database delete, even when no row had an ID.
            sprDeducteeMaster_Sheet1.RemoveRows(intFromRowIndex - 1, intToRowIndex)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmDeducteeMaster - DeleteBulkRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Clears the verified tick and the verification time for every filled row and marks the form
    ''' as changed so the change gets saved.
    ''' </summary>
    Private Sub UntickAllPANVerifiedMarkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UntickAllPANVerifiedMarkToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            sprDeducteeMaster_Sheet1.Cells(i, 1).Value = False
            sprDeducteeMaster_Sheet1.Cells(i, 24).Text = ""
            blnChange = True
        Next
    End Sub

    Private Sub UntickPANVerifiedMarkForSelectedRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UntickPANVerifiedMarkForSelectedRowToolStripMenuItem.Click
        ' ActiveRowIndex is negative when no row is active, so there is nothing to untick.
        If sprDeducteeMaster_Sheet1.ActiveRowIndex < 0 Then
            Exit Sub
        End If
        sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 1).Value = False
        sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 24).Text = ""
        blnChange = True
    End Sub

    ''' <summary>
    ''' Ticks every filled row and stamps column 24 with the current local date and time as text.
    ''' </summary>
    Private Sub TickforAllDeductee_Click(sender As Object, e As EventArgs) Handles TickforAllDeductee.Click
        Dim i As Integer
        For i = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            sprDeducteeMaster_Sheet1.Cells(i, 1).Value = True
            sprDeducteeMaster_Sheet1.Cells(i, 24).Text = Date.Now.ToString
            blnChange = True
        Next
    End Sub

    ''' <summary>
    ''' Verifies PANs online from the active row downward, skipping rows already ticked in column 1.
    ''' The browser must already hold a logged-in session.
    ''' </summary>
    Private Sub StartPANVerificationFromSelectedRowToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error GoTo L1

        ' WebBrowser1 exists only after the login step, so without it the user is told to log in
        ' first.
        If IsNothing(WebBrowser1) Then
            MsgBox("First Login to TRACES by entering captch code and press 'Go' button. Then minimize the window and then press this button for PAN Verification.")
            Exit Sub
        End If

        blnOnlyPANVerification = True

        ' The browser is kept small during the batch and restored to 2000 by 2000 when the run
        ' ends or pauses.
        WebBrowser1.Width = 300
        WebBrowser1.Height = 300
        Dim strLoginID As String = lblLoginUserID.Text
        Dim strPassword As String = lblLoginPassword.Text
        If strLoginID = "" Or strPassword = "" Then
            MsgBox("You are not register user on www.tdscpc.gov.in with your TAN. If you are register then provide LoginID and Password on Main Index", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' From here on, a failing statement is skipped so one bad row does not stop the batch.
        On Error Resume Next

        blnPANVerificationProcess = True
        Cursor = Cursors.WaitCursor
        Dim intCounter As Integer
        For intCounter = sprDeducteeMaster_Sheet1.ActiveRowIndex To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(intCounter, 1).Value = False Then
                ' intCount is form-level and not reset on entry, so it keeps counting across runs
                ' until it reaches 80. It also counts rows whose PAN fails CheckPan.
                intCount = intCount + 1
                lblStatus.Visible = True
                lblStatus.Text = "Checking PAN for Row : " + (intCounter + 1).ToString
                Dim strPAN As String = sprDeducteeMaster_Sheet1.Cells(intCounter, 5).Text.Trim
                ' Only PANs that pass CheckPan cost a page load; the others are skipped without
                ' contacting the site.
                Dim blnValid As Boolean = CheckPan(strPAN)
                If blnValid Then
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    ' These loops pump UI messages until the browser is idle and readyState is 4
                    ' (complete), so VerifyPAN sees the loaded page.
                    While WebBrowser1.Busy
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While
                    ' The row index is passed so the result can be written back to that grid row.
                    VerifyPAN(Trim(strPAN), intCounter)
                End If
                ' After 80 counted rows, the session is logged out and the browser is shown with
                ' the login form prefilled, leaving the captcha to the user. The flags and size
                ' are then reset and the run ends.
                If intCount = 80 Then
                    intCount = 0
                    MsgBox("80 PAN Verification Completed for Single Login Session. For further remaining PAN Verification Again Login with Captcha and Click on PAN Verification", MsgBoxStyle.Information)
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
                    While WebBrowser1.Busy
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While
                    WebBrowser1.Visible = True
                    WebBrowser1.ZOrder()
                    WebBrowser1.AddressBar = True
                    WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/ded/panverify.xhtml")
                    While WebBrowser1.Busy
                        Application.DoEvents()
                    End While
                    While WebBrowser1.readyState <> 4
                        Application.DoEvents()
                    End While
                    WebBrowser1.Document.Forms("loginForm").elements("userId").Value = strLoginID
                    ' The change handler is fired after setting the user ID so the page's script
                    ' reacts as if the value were typed.
                    WebBrowser1.Document.Forms("loginForm").elements("userId").onchange()
                    WebBrowser1.Document.Forms("loginForm").elements("psw").Value = strPassword
                    WebBrowser1.Document.Forms("loginForm").elements("tanpan").Value = lblLoginTAN.Text
                    blnPANVerificationProcess = False
                    WebBrowser1.Width = 2000
                    WebBrowser1.Height = 2000
                    blnOnlyPANVerification = False
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
        Next
        ' On normal completion, the flags and browser size are reset and the session is logged
        ' out.
        Cursor = Cursors.Default
        MsgBox("Process completed successfully")
        blnPANVerificationProcess = False
        WebBrowser1.Width = 2000
        WebBrowser1.Height = 2000
        blnOnlyPANVerification = False
        WebBrowser1.Navigate2("https://www.tdscpc.gov.in/app/logout.xhtml")
L0:
        Exit Sub
L1:
        MsgBox("Error at frmDeducteeMaster : " + vbCrLf + Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
