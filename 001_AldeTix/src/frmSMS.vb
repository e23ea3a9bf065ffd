''' <summary>
''' A Windows form that sends one SMS text, optionally with a signature appended and optionally
''' scheduled, to a comma-separated list of mobile numbers through a SOAP SMS gateway.
''' ProcessMobileNo normalises numbers to 12 digits and packs them into comma-joined batches of at
''' most 100, filling the shared arrays strBulkNos, intBulkNosCount and intBulkValidNosRowIndex and
''' the counter intValidNosCount. Callers must reset those arrays and that counter first. On submit,
''' the template ID and gateway login are checked, BulkSMSSubmit rebuilds the batches, and DoBulkSMS
''' posts each batch through SubmitSMSToGateway and SendSMSUsingWebService, pausing between batches
''' so Stop can clear blnWorking. Text-change handlers keep the segment-count label current, and
''' picking a saved subject loads its text and template ID from TDS_SMSMaster.
''' </summary>
Public Class frmSMS
    Private blnLoadList As Boolean
    'for Bulk SMS
    Dim strSMSText As String
    Const StdCharSingleSMSLen As Byte = 160 '157+ Everything after will be billed for a full SMS segment up 167 chars
    Const StdCharSMSSegmentLen As Byte = 152 'Each SMS segment will contain 152 characters
    Const UniCharSingleSMSLen As Byte = 70 'Everything after will be billed for a full SMS segment
    Const UniCharSMSSegmentLen As Byte = 67 'Each SMS segment will contain 67 characthers
    ''' <summary>
    ''' Batch cap: ProcessMobileNo starts a new batch once the current one holds this many numbers,
    ''' so each strBulkNos entry carries 1 to 100 numbers.
    ''' </summary>
    Const intMaxNosInSingleSubmit As Byte = 100
    Dim intSubmitNosCount As Integer
    Dim intNoOfSmsSegment As Integer
    'for Bulk SMS
    Dim bsThread As System.Threading.Thread
    ''' <summary>
    ''' Stop sets this to end the pause between batches in DoBulkSMS early; because it is
    ''' auto-reset, each Set releases one wait.
    ''' </summary>
    Dim waiter As New System.Threading.AutoResetEvent(False)
    ''' <summary>
    ''' Submit sets this to True and Stop sets it to False; DoBulkSMS reads it before each batch and
    ''' leaves the loop when it is False.
    ''' </summary>
    Dim blnWorking As Boolean
    Dim intValidNosCount As Integer
    Dim ColsRefsInMsgText() As String
    Dim intColCount As Integer = 0
    Dim strSql As String
    Dim intStartCol As Integer
    Dim intEndCol As Integer
    Dim intNosColStartRow As Integer
    Dim intNosColEndRow As Integer
    Dim intMobileNoColNo As Integer
    '****For Bulk SMS
    Dim strBulkNos() As String
    Dim intBulkNosCount() As Integer
    ''' <summary>
    ''' Entry (k, b) holds the index, in the split input list, of the k-th number in batch b; the
    ''' first dimension of 101 slots covers the 100-number cap, and only the second dimension is
    ''' grown.
    ''' </summary>
    Dim intBulkValidNosRowIndex(100, 0) As Integer
    Dim strGatewayResponse As String
    Dim blnMessageSubmitted As Boolean
    Dim blnMessageScheduled As Boolean
    Dim blnWrongColRefDetected As Boolean = False
    Dim blnIgnoreWrongColRef As Boolean = False
    Dim strMobileColNo As String
    '****For Bulk SMS
    'for Bulk SMS
    Private Delegate Sub SetControlValueCallback([oControl] As Control, [propName] As String, ByVal propValue As Object)

    ''' <summary>
    ''' Sets a property by name on a control; when called off the UI thread it re-invokes itself
    ''' through the control's Invoke, so the assignment runs on the thread that owns the control.
    ''' </summary>
    Private Sub SetControlPropertyValue(ByVal [oControl] As Control, ByVal [propName] As String, ByVal propValue As Object)
        If [oControl].InvokeRequired Then
            Dim d As New SetControlValueCallback(AddressOf SetControlPropertyValue)
            Dim o() As Object = {[oControl], [propName], propValue}
            [oControl].Invoke(d, o)
        Else
            Dim t As Type = [oControl].[GetType]()
            Dim props As Reflection.PropertyInfo() = t.GetProperties()
            For Each p As Reflection.PropertyInfo In props
                ' The name match ignores case, and every property whose name matches receives the
                ' value.
                If p.Name.ToUpper() = [propName].ToUpper() Then
                    p.SetValue([oControl], propValue, Nothing)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Counts the valid numbers without sending anything; the count lands in txtPhNosCount.
    ''' </summary>
    Private Sub btnTotalNumbers_Click(sender As Object, e As EventArgs) Handles btnTotalNumbers.Click
        On Error GoTo L1
        If Not String.IsNullOrEmpty(txtMobileNumbers.Text.ToString) Then
            Me.Cursor = Cursors.WaitCursor
            lblProcessStatus.ForeColor = Color.Black
            ' ProcessMobileNo appends to the last batch slot and adds to intValidNosCount, so it
            ' needs one empty batch and a zero counter to start from.
            ReDim strBulkNos(0)
            ReDim intBulkNosCount(0)
            intValidNosCount = 0
            lblProcessStatus.Text = "Verifying Mobile Numbers List..."
            ProcessMobileNo()
            lblProcessStatus.Text = ""
        Else
            MsgBox("Mobile Numbers not provided", MsgBoxStyle.Exclamation, "TaxPro e-TDS - Send SMS - Error")
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmSMS - btnTotalNumbers_Click" & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Splits txtMobileNumbers on commas, normalises each entry, counts those that end up with 12
    ''' digits, and appends them to the current batch, opening a new batch slot when the cap is
    ''' reached.
    ''' </summary>
    Private Sub ProcessMobileNo()
        On Error GoTo L1
        Dim strMobileNo As String
        Dim i As Integer
        Dim intRecNosIndex As Integer = 0
        Dim strAllRecNos(10000) As String

        If strAllRecNos.Length = 0 Or strAllRecNos Is Nothing Then
            Exit Sub
        End If
        '*****For Mobile No. verification
        strAllRecNos = Split(txtMobileNumbers.Text, ",")

        For i = 0 To strAllRecNos.Length - 1
            ' Spaces, plus signs and hyphens are removed, so "+91 12345-67890" becomes
            ' "911234567890".
            strMobileNo = Trim(strAllRecNos(i))
            strMobileNo = Replace(strMobileNo, " ", "")
            strMobileNo = Replace(strMobileNo, "+", "")
            strMobileNo = Replace(strMobileNo, "-", "")

            If strMobileNo <> "" Then
                'Checking only for indian numbers
                If strMobileNo.Substring(0, 1) = "0" Then strMobileNo = Microsoft.VisualBasic.Strings.Right(strMobileNo, Len(strMobileNo) - 1)
                If Len(strMobileNo) = 10 Then strMobileNo = "91" & strMobileNo
                If Len(strMobileNo) = 12 Then
                    intValidNosCount += 1 'Recipient mobile nos. with 12 digits
                    '*****Bulk IDs
                    If intBulkNosCount(intRecNosIndex) >= intMaxNosInSingleSubmit Then
                        Me.Update()
                        intRecNosIndex += 1
                        ReDim Preserve strBulkNos(intRecNosIndex)
                        ReDim Preserve intBulkNosCount(intRecNosIndex)
                        ReDim Preserve intBulkValidNosRowIndex(100, intRecNosIndex)
                        intBulkNosCount(intRecNosIndex) = 0
                    End If
                    ' Records the position i in the raw split list, so skipped and blank entries
                    ' still count toward the stored index.
                    intBulkValidNosRowIndex(intBulkNosCount(intRecNosIndex), intRecNosIndex) = i
                    If intBulkNosCount(intRecNosIndex) = 0 Then
                        strBulkNos(intRecNosIndex) = strMobileNo
                    Else
                        strBulkNos(intRecNosIndex) = strBulkNos(intRecNosIndex) & "," & strMobileNo
                    End If
                    intBulkNosCount(intRecNosIndex) = intBulkNosCount(intRecNosIndex) + 1
                End If
            End If
        Next
        ' Shows the valid count with thousands grouping.
        txtPhNosCount.Text = intValidNosCount.ToString("N0")

L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmSMS - ProcessMobileNo :" & Err.Description)
        Resume L0
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears blnWorking and signals waiter, so DoBulkSMS stops both its pause and its batch loop,
    ''' then re-enables Submit.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        On Error Resume Next
        lblErrorMsg.Visible = True
        lblErrorMsg.Text = "Trying to Stop submission. Application may not respond for few seconds..."
        Me.Update()
        blnWorking = False
        waiter.Set()
        bsThread.Join()
        btnSubmit.Enabled = True
        btnStop.Enabled = False
        lblErrorMsg.Visible = False
    End Sub
    ''' <summary>
    ''' Builds a preview grid with one row per valid number, using the same normalisation as
    ''' ProcessMobileNo; every row carries the same message text plus the signature when it is
    ''' enabled.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim frmPrevSMS As New frmPreviewSMS
        Dim strMobileNo As String
        Dim strMsgText As String
        Dim strAllRecNos(10000) As String
        Me.Cursor = Cursors.WaitCursor
        blnIgnoreWrongColRef = False

        '*****For Mobile No. verification
        strAllRecNos = Split(txtMobileNumbers.Text, ",")
        If strAllRecNos.Length = 0 Or strAllRecNos Is Nothing Then
            Exit Sub
        End If

        lblProcessStatus.ForeColor = Color.Black
        lblProcessStatus.Text = "Parsing Message Text..."
        ParseMsgText()

        intValidNosCount = 0
        For i = 0 To strAllRecNos.Length - 1
            strMobileNo = Trim(strAllRecNos(i))
            strMobileNo = Replace(strMobileNo, " ", "")
            strMobileNo = Replace(strMobileNo, "+", "")
            strMobileNo = Replace(strMobileNo, "-", "")

            If strMobileNo <> "" Then
                'Checking only for indian numbers
                If strMobileNo.Substring(0, 1) = "0" Then strMobileNo = Microsoft.VisualBasic.Strings.Right(strMobileNo, Len(strMobileNo) - 1)
                If Len(strMobileNo) = 10 Then strMobileNo = "91" & strMobileNo
                If Len(strMobileNo) = 12 Then
                    intValidNosCount += 1 'Recipient mobile nos. with 12 digits
                    strMsgText = txtMsgText.Text
                    If chkAppendSignature.Checked Then strMsgText += txtSignature.Text
                    ' The first column is a running serial number taken from intValidNosCount,
                    ' which is reset to zero just before this loop.
                    frmPrevSMS.dgvSMS.Rows.Add(intValidNosCount, strMobileNo, strMsgText)
                End If
            End If
        Next
        ' Copies the segment summary from the counter label; the preview form is disposed at L0
        ' after it closes.
        frmPrevSMS.lblTotalSMS.Text = lblNoOfSMS.Text
        frmPrevSMS.ShowDialog()
L0:
        If frmPrevSMS IsNot Nothing Then frmPrevSMS.Dispose()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmSMS _ btnPreview_Click : " & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Validates the input, then runs the whole bulk send on the UI thread; Submit stays disabled
    ''' and Stop enabled until DoBulkSMS re-enables them.
    ''' </summary>
    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        On Error GoTo L1
        'validation
        If txtTemplate.Text = "" Then
            TaxPro_TDS.ShowErrorMessage("Please enter Template ID after that click here.")
            Exit Sub
        End If



        If Not String.IsNullOrEmpty(txtMobileNumbers.Text.ToString) Then
            lblProcessStatus.Text = "Preparing for Message Submit..."
            'Check SMS Gateway Login in frmLogin
            If TaxPro_TDS.strSMSUserID = "" Or TaxPro_TDS.strSMSPassword = "" Or TaxPro_TDS.strSMSHostName = "" Then
                MsgBox("Provide SMS Login Details")
                frmLogin.Show()
                frmLogin.BringToFront()
                Exit Sub
            End If

            'started operation again so hide label
            lblErrorMsg.Visible = False
            blnWorking = True
            lblProcessStatus.ForeColor = Color.Black
            lblProcessStatus.Text = "Parsing Message Text..."
            Me.Update()
            ParseMsgText()
            btnSubmit.Enabled = False
            btnStop.Enabled = True
            ProgressBar1.Value = 0
            ' Val reads the leading number of the label text, so " 2 SMS (104 characters left)..."
            ' gives 2.
            intNoOfSmsSegment = CInt(Val(lblNoOfSMS.Text))
            lblSubmitMode.Text = "Using Bulk Submit Mode..."
            Me.Update()
            BulkSMSSubmit()
        Else
            MsgBox("Please Enter Mobile No. Column.", MsgBoxStyle.Exclamation, "SMS Excel Plugin - Error")
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMS - btnSubmit_Click" & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Collects each "_#...#_" reference in the message text into ColsRefsInMsgText, starting at
    ''' index 1, and sets intColCount to how many complete references were found.
    ''' </summary>
    Protected Sub ParseMsgText()
        On Error GoTo L1
        Dim ColStart As Integer
        Dim ColEnd As Integer
        Dim j As Integer
        'Check for all column references in "_# #_" format to identify Col Nos.
        intColCount = 0
        For j = 0 To txtMsgText.Text.Length - 1
            ColStart = txtMsgText.Text.IndexOf("_#", j)

            If ColStart >= 0 Then
                intColCount += 1
                'Preserve column references from Text
                ReDim Preserve ColsRefsInMsgText(intColCount)
                ColEnd = txtMsgText.Text.IndexOf("#_", ColStart)

                If ColEnd > 0 Then
                    ' For "Dear _#2#_," the slice runs from the "_#" to the end of the "#_"
                    ' inclusive, giving "_#2#_".
                    ColsRefsInMsgText(intColCount) = txtMsgText.Text.Substring(ColStart, ColEnd - ColStart + 2)
                Else
                    ' An opening "_#" with no closing "#_" after it is not counted, and the scan
                    ' stops.
                    intColCount -= 1
                    Exit For
                End If
                ' Moves the scan past the reference just found; the For loop then adds one more
                ' before the next IndexOf.
                j = ColEnd + 1
            Else
                Exit For
            End If
        Next
L0:
        Exit Sub
L1:
        Resume L0
    End Sub

    ''' <summary>
    ''' Resets all three batch arrays and the valid count, rebuilds the batches from the current
    ''' number list, and sends them only if the first batch holds at least one number.
    ''' </summary>
    Protected Sub BulkSMSSubmit()
        On Error GoTo L1
        Dim strMobileNo As String = ""
        Me.Cursor = Cursors.WaitCursor
        ReDim strBulkNos(0)
        ReDim intBulkNosCount(0)
        ReDim intBulkValidNosRowIndex(100, 0)
        intValidNosCount = 0

        '*****For Mobile No. verification
        lblProcessStatus.Text = "Verifying Mobile Numbers List..."
        ProcessMobileNo()

        lblProcessStatus.Text = "Communicating with SMS Gateway..."
        blnMessageSubmitted = False
        blnMessageScheduled = False
        intSubmitNosCount = 0
        ' One progress step per batch.
        ProgressBar1.Maximum = (strBulkNos.Length)
        If intBulkNosCount(0) > 0 Then
            ' strSMSText is the module-level copy that DoBulkSMS sends unchanged to every batch.
            strSMSText = txtMsgText.Text
            If chkAppendSignature.Checked Then strSMSText += txtSignature.Text
            DoBulkSMS()
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmSMS - BulkSMSSubmit " & Err.Description)
        Resume L0
    End Sub
    'DoBulk in Scheduler
    Private Sub DoBulkSMS()
        ' Sends the batches in order, stopping when Stop clears blnWorking or when the gateway
        ' reply contains neither "Message Submitted" nor "Scheduled Successfully", then writes a
        ' final status.
        On Error GoTo L1
        Dim j As Integer
        For j = 0 To strBulkNos.Length - 1
            On Error GoTo L1
            If blnWorking = False Then Exit For
            strGatewayResponse = ""
            ' When scheduling is checked, the picker's display text is passed as the schedule
            ' time.
            If chkSchedule.Checked Then
                strGatewayResponse = SubmitSMSToGateway(strBulkNos(j), strSMSText, txtTemplate.Text, dtScheduleTime.Text)
            Else
                strGatewayResponse = SubmitSMSToGateway(strBulkNos(j), strSMSText, txtTemplate.Text)
            End If
            ' A failed call can return Nothing, which is normalised to an empty string so that
            ' Contains does not fail; an empty reply then ends the loop as an unrecognised
            ' response.
            If strGatewayResponse Is Nothing Then strGatewayResponse = ""
            If strGatewayResponse.Contains("Message Submitted") Then
                blnMessageSubmitted = True
            ElseIf strGatewayResponse.Contains("Scheduled Successfully") Then
                blnMessageScheduled = True
            Else
                On Error Resume Next
                lblProcessStatus.Text = "Server Response: " & strGatewayResponse
                Exit For
            End If
            ' Only batches the gateway accepted add to intSubmitNosCount, so after an early stop
            ' it is lower than intValidNosCount.
            intSubmitNosCount += intBulkNosCount(j)
            lblProcessStatus.Text = "Processed batch " & (j + 1).ToString & " of " & (strBulkNos.Length).ToString
            ProgressBar1.Value = j + 1
            ' Pauses up to 2 seconds between batches. Stop sets the event to end the wait early;
            ' DoEvents keeps the form responsive meanwhile, so Stop can be pressed.
            SyncLock waiter
                Dim dtWaitEnd As Date = Now.AddSeconds(2)
                ' Waits in 50 ms slices for up to two seconds; WaitOne returns True once waiter is
                ' set, which ends the pause at once.
                While Now < dtWaitEnd AndAlso Not waiter.WaitOne(50, False)
                    Application.DoEvents()
                End While
            End SyncLock

        Next

        SetControlPropertyValue(btnSubmit, "Enabled", True)
        SetControlPropertyValue(btnStop, "Enabled", False)
        ' InStr returns a position, or 0 when the text is absent, so the Or is non-zero when
        ' either phrase appears in the last reply.
        If InStr(strGatewayResponse, "Authentication Failed") Or InStr(strGatewayResponse, "UserID, Password is required") Then
            SetControlPropertyValue(lblProcessStatus, "Text", "Authentication Failed, Please Provide Valid UserID and Password")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' This message goes in first, and the success text below is appended to whatever the label
        ' holds at that point.
        If intSubmitNosCount <> intValidNosCount Then SetControlPropertyValue(lblProcessStatus, "Text", "Could not complete the process...!  ")
        If blnMessageSubmitted Then
            ' Submitted takes precedence over scheduled; if neither flag was set by any batch, the
            ' error label shows the connectivity message instead.
            SetControlPropertyValue(lblProcessStatus, "Text", lblProcessStatus.Text + " - Message(s) Submitted Successfully to " & intSubmitNosCount.ToString & " number(s).")
        ElseIf blnMessageScheduled Then
            SetControlPropertyValue(lblProcessStatus, "Text", lblProcessStatus.Text + " - Message(s) Scheduled Successfully for delivery at " & dtScheduleTime.Text & " to " & intSubmitNosCount.ToString & " number(s).")
        Else

            SetControlPropertyValue(lblErrorMsg, "Text", "Gateway not reachable, please check your I-net Connection and try again.")
            SetControlPropertyValue(lblErrorMsg, "Visible", True)

        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMS - DOBulkSMS " & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Wraps the web-service call with the stored gateway credentials and a retry value of 0; if
    ''' that call raises an error, a message box appears and the function returns Nothing.
    ''' </summary>
    Protected Function SubmitSMSToGateway(ByVal strMobileNos As String, ByVal strTextMsg As String, ByVal strTemplateId As String, Optional ByVal strScheduleDateTime As String = "") As String
        On Error GoTo L1
        Dim strGatewayResponse As String

        strGatewayResponse = SendSMSUsingWebService(TaxPro_TDS.strSMSUserID, TaxPro_TDS.strSMSPassword, strMobileNos, strTextMsg, strTemplateId, strScheduleDateTime, 0)
        Return strGatewayResponse
L0:
        Exit Function
L1:
        MsgBox("Error at frmSMS - SubmitSMSToGateway :" & Err.Description)
        Resume L0
    End Function

    ''' <summary>
    ''' Creates a new SOAP client for each call, sends one batch through SubmitSMSDLT, and returns
    ''' the inner text of the XML reply.
    ''' </summary>
    Public Function SendSMSUsingWebService(ByVal strUser As String, ByVal strPassword As String, ByVal strRecip As String, ByVal strMsgText As String, ByVal strTemplateId As String,
                                      ByVal strSubmitSchedule As String, ByVal bytRetryForMin As Byte, Optional ByVal strSenderID As String = "") As String
        Dim xmlResult As System.Xml.XmlElement
        Dim objBMSSMS As BSWS.BSWSSoapClient = Nothing
        Try
            objBMSSMS = New BSWS.BSWSSoapClient
            Dim strServerIP As String = ""
            xmlResult = objBMSSMS.SubmitSMSDLT(strUser, strPassword, strRecip, strMsgText, strSubmitSchedule, bytRetryForMin, strSenderID, "", "", "", strTemplateId)
            Return xmlResult.InnerText.ToString
        Catch ex As System.Net.WebException
            MsgBox("ScheduleSMS - SendSMSUsingWebService" + ex.Message)
            Return ""
        Finally
            If objBMSSMS IsNot Nothing Then
                ' A faulted client is aborted rather than closed, because closing a faulted
                ' channel throws.
                If objBMSSMS.State = System.ServiceModel.CommunicationState.Faulted Then objBMSSMS.Abort() Else objBMSSMS.Close()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Recomputes the segment label whenever the message text, the signature or the signature
    ''' checkbox changes.
    ''' </summary>
    Private Sub txtMsgText_TextChanged(sender As Object, e As EventArgs) Handles txtMsgText.TextChanged
        On Error GoTo L1
        Dim intMsgLen As Integer
        Dim intMsgSegmentCount As Integer
        Dim intCharsLeft As Integer
        Dim blnIsUnicodeChar As Boolean
        Dim i As Integer

        For i = 0 To txtMsgText.Text.Length - 1
            ' Any character that compares greater than Chr(127) switches both texts to the Unicode
            ' limits of 70 characters for a single message and 67 per segment.
            If txtMsgText.Text.Substring(i, 1) > Chr(127) Then
                blnIsUnicodeChar = True
                Exit For
            End If
        Next

        intMsgLen = txtMsgText.Text.Length
        'if signature is to be appended then calculate from signature also
        If chkAppendSignature.Checked Then
            For i = 0 To txtSignature.Text.Length - 1
                If txtSignature.Text.Substring(i, 1) > Chr(127) Then
                    blnIsUnicodeChar = True
                    Exit For
                End If
            Next

            intMsgLen = intMsgLen + txtSignature.Text.Length
        End If

        If blnIsUnicodeChar Then
            intMsgSegmentCount = CalcNoOfSMSSegment(intMsgLen, UniCharSingleSMSLen, UniCharSMSSegmentLen, intCharsLeft)
            lblNoOfSMS.Text = Str(intMsgSegmentCount) & " SMS (" & Str(intCharsLeft) & " characters left) :: Total Unicode characters: " & Str(intMsgLen)
        Else
            intMsgSegmentCount = CalcNoOfSMSSegment(intMsgLen, StdCharSingleSMSLen, StdCharSMSSegmentLen, intCharsLeft)
            lblNoOfSMS.Text = Str(intMsgSegmentCount) & " SMS (" & Str(intCharsLeft) & " characters left) :: Total Characters: " & Str(intMsgLen)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMS - txtMsgText_TextChanged :" & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns the number of segments and, through intCharLeft, the room left in the last one: a
    ''' standard-character message of 160 characters gives 1 segment with 0 characters left.
    ''' </summary>
    Private Function CalcNoOfSMSSegment(intMsgLen As Integer, SingleSMSLen As Integer, SMSSegmentLen As Integer, ByRef intCharLeft As Integer) As Byte
        If intMsgLen <= SingleSMSLen Then
            CalcNoOfSMSSegment = 1
            intCharLeft = (SingleSMSLen * CalcNoOfSMSSegment) - intMsgLen
        Else
            ' Above the single limit, the count is the length divided by the segment size, rounded
            ' up: 200 standard characters give Int(200/152)+1 = 2 segments and 304-200 = 104
            ' characters left; 80 Unicode characters give 2 segments and 54 characters left.
            CalcNoOfSMSSegment = (Int(intMsgLen / SMSSegmentLen) + IIf(intMsgLen Mod SMSSegmentLen <> 0, 1, 0)) 'assuming Concatenated SMS text
            intCharLeft = (SMSSegmentLen * CalcNoOfSMSSegment) - intMsgLen
        End If
    End Function
    Private Sub btnClearText_Click(sender As Object, e As EventArgs) Handles btnClearText.Click
        txtMsgText.Text = ""
    End Sub

    Private Sub chkAppendSignature_CheckedChanged(sender As Object, e As EventArgs) Handles chkAppendSignature.CheckedChanged
        If chkAppendSignature.Checked Then
            txtSignature.Enabled = True
        Else
            txtSignature.Enabled = False
        End If
        ' Calls the counter handler directly so the label reflects the signature being switched on
        ' or off.
        txtMsgText_TextChanged(sender, New System.EventArgs())
    End Sub

    Private Sub txtSignature_TextChanged(sender As Object, e As EventArgs) Handles txtSignature.TextChanged
        txtMsgText_TextChanged(sender, New System.EventArgs())
    End Sub

    Private Sub btnSMSLogin_Click(sender As Object, e As EventArgs) Handles btnSMSLogin.Click
        frmLogin.Show()
        frmLogin.BringToFront()
    End Sub

    ''' <summary>
    ''' Copies the colour and background image from frmAssesseeIndex, makes sure the SMS tables
    ''' exist, prefills the numbers from TaxPro_TDS.strSMSMobileNumbers, and loads the subject list.
    ''' </summary>
    Private Sub frmSMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L1
        Me.BackColor = frmAssesseeIndex.BackColor
        TaxPro_TDS.CheckSMSOptionTable()
        TaxPro_TDS.CheckSMSMasterTable()
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        txtMobileNumbers.Text = TaxPro_TDS.strSMSMobileNumbers
        LoadSubject()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSMS : frmSMS_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnOpenMaster_Click(sender As Object, e As EventArgs) Handles btnOpenMaster.Click
        frmSMSMaster.Show()
        frmSMSMaster.BringToFront()
    End Sub

    Private Sub LoadSubject()
        On Error GoTo L1
        Dim strSelectQry As String

        ' blnLoadList mutes cboSubject_SelectedIndexChanged while the data source is bound, and
        ' the reset at L0 also runs after an error.
        blnLoadList = True
        TaxPro_TDS.CheckSMSMasterTable()

        strSelectQry = "Select ID,SMSSubject From TDS_SMSMaster Order By SMSSubject"
        Dim tbLedger As DataTable = GetTable(strSelectQry)
        ' When the table is empty, the combo keeps whatever list it already had.
        If tbLedger.Rows.Count > 0 Then
            cboSubject.DisplayMember = "SMSSubject"
            cboSubject.ValueMember = "ID"
            cboSubject.DataSource = tbLedger
            ' Leaving nothing selected means no message text is loaded until the user picks a
            ' subject.
            cboSubject.SelectedIndex = -1
        End If
L0:
        blnLoadList = False
        Exit Sub
L1:
        MsgBox("Error at frmSMS : LoadSubject " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboSubject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSubject.SelectedIndexChanged
        Dim lnID As Long
        If blnLoadList Then Exit Sub
        If cboSubject.SelectedIndex = -1 Then Exit Sub
        ' While the binding is being set up, the combo text can show the row type name instead of
        ' a subject, and this check skips that case.
        If cboSubject.Text = "System.Data.DataRowView" Then Exit Sub

        If cboSubject.Text <> "" Then
            ' Each item is a DataRowView, and column 0 is ID because of the column order in
            ' LoadSubject's query.
            lnID = CLng(Val(cboSubject.Items(cboSubject.SelectedIndex)(0).ToString))
            LoadSMSText(lnID)
        End If
    End Sub
    ''' <summary>
    ''' Fills the message and template boxes from the TDS_SMSMaster row with this ID, using the SQL
    ''' Server or MySQL reader depending on TaxPro_TDS.blnIsMySql; if no row matches, both boxes are
    ''' cleared.
    ''' </summary>
    Private Sub LoadSMSText(ByVal lnID As Long)
        On Error GoTo L1
        Dim strSelectQry As String

        Dim oOpenReader As IDataReader = Nothing
        ' The ID is a Long, so the concatenated query contains only digits.
        strSelectQry = "Select SMSText,TempletId From TDS_SMSMaster Where ID =" & lnID.ToString
        If TaxPro_TDS.blnIsMySql = False Then

            Dim oTbLedreader As SqlClient.SqlDataReader = GetReader(strSelectQry)
            oOpenReader = oTbLedreader
            If oTbLedreader.Read Then
                ' A null SMSText becomes an empty string, and assigning the text fires the
                ' segment-counter handler.
                txtMsgText.Text = IIf(IsDBNull(oTbLedreader("SMSText")) = True, "", oTbLedreader("SMSText"))
                txtTemplate.Text = oTbLedreader("TempletId").ToString
            Else
                txtMsgText.Text = ""
                txtTemplate.Text = ""
            End If

            oTbLedreader.Close()
        Else
            Dim oTbLedreader As MySql.Data.MySqlClient.MySqlDataReader
            oTbLedreader = GetReaderMysql(strSelectQry)
            oOpenReader = oTbLedreader
            If oTbLedreader.Read Then
                txtMsgText.Text = IIf(IsDBNull(oTbLedreader("SMSText")) = True, "", oTbLedreader("SMSText"))
                txtTemplate.Text = oTbLedreader("TempletId").ToString
            Else
                txtMsgText.Text = ""
                txtTemplate.Text = ""
            End If

            oTbLedreader.Close()

        End If

L0:
        On Error Resume Next
        ' Reached on success and after an error; it closes the reader only if a failure left it
        ' open.
        If oOpenReader IsNot Nothing AndAlso Not oOpenReader.IsClosed Then oOpenReader.Close()
        Exit Sub
L1:
        MsgBox("Error at frmSMS: LoadSMSText " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        LoadSubject()
    End Sub
End Class
