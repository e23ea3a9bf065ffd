' Collects tax-department intimation mails from Outlook, a POP3 server or an IMAP server, records
' each new one as a row in the TDS_TDSMailRegister table and saves its first PDF or ZIP attachment
' into the TDSMailManager subfolder of the shared folder. Form1_Load reads the XML and database
' settings and the command-line arguments, then starts one mail source. Each source routine walks
' the messages newest first, keeps those from the two fixed CPC sender addresses or from the
' comma-separated additional addresses, and hands them to a matching handler. Every handler parses
' subject and body into mail type, quarter, financial year, form type and TAN, matches the TAN
' against the preloaded assessee table, and inserts a row only when its lookup finds no existing
' one. Several paths store the previous day as the next search date before ending the process with
' End.
Imports System.Threading
Imports System.Net.Mail
Imports System.IO
Imports ImapX
Imports ImapX.Enums
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Public Class Form1

    ''' <summary>
    ''' Set from the second command-line argument in Form1_Load; when True the check routines show
    ''' start and completion message boxes, so an unattended run stays silent.
    ''' </summary>
    Private blnManualRun As Boolean

    ''' <summary>
    ''' Walks an Outlook folder tree depth first and passes qualifying mail items to
    ''' CheckIntimationAndAcknowledgement. Only folders with no subfolders have their items read; a
    ''' folder that has subfolders is only descended into, which is why CheckMail2 scans the default
    ''' Inbox separately afterwards.
    ''' </summary>
    Private Sub RecursiveCheckMail(ByVal oFld As Microsoft.Office.Interop.Outlook.Folder)
        ' Any error, for instance while reading an item, jumps to L1, which resumes at Ex and
        ' leaves the rest of this folder unscanned without a message; the caller's loop then goes
        ' on with the next folder.
        On Error GoTo L1
        Dim oSubFld As Microsoft.Office.Interop.Outlook.Folder
        Dim i As Long
        Dim x As Short
        Dim oItms As Microsoft.Office.Interop.Outlook.Items
        Dim oItm As Microsoft.Office.Interop.Outlook.MailItem
        Dim arrAdditionalEmail() As String

        ' The list is rebuilt on every recursive call from the text box that Form1_Load filled
        ' from the AdditionalEmail setting.
        If txtAdditionalEmail.Text.Trim <> "" Then
            ' Comma-separated list of extra sender addresses; it stays Nothing when the box is
            ' blank, which the IsNothing test below relies on.
            arrAdditionalEmail = txtAdditionalEmail.Text.Split(",")
        End If
        ' A folder is either read or descended into, never both, so mail lying directly in a
        ' folder that also has subfolders is not seen by this method.
        If oFld.Folders.Count = 0 Then
            lblStatus.Text = "Checking Mails in Folder " & oFld.Name
            If oFld.Items.Count > 0 Then
                oItms = oFld.Items
                ' Outlook Items collections are 1-based, so the loop runs from Count down to 1,
                ' handling the newest items first.
                For i = oItms.Count To 1 Step -1
                    oItm = oItms(i)
                    ' The masked text is converted to a date for the comparison, so only items
                    ' received on or after the search date go on; the handler repeats the test
                    ' with a strict greater-than.
                    If oItm.ReceivedTime >= mskSearchDate.Text Then
                        ' The two fixed CPC addresses are compared after lowercasing the sender
                        ' and passed on as literals; any other sender is compared with each
                        ' additional address in the loop below.
                        If oItm.SenderEmailAddress.ToLower = "intimations@tdscpc.gov.in" Then
                            CheckIntimationAndAcknowledgement(oItm, "intimations@tdscpc.gov.in")
                        ElseIf oItm.SenderEmailAddress.ToLower = "intimations@cpc.gov.in" Then
                            CheckIntimationAndAcknowledgement(oItm, "intimations@cpc.gov.in")
                        ElseIf Not IsNothing(arrAdditionalEmail) Then
                            For x = 0 To arrAdditionalEmail.Length - 1
                                ' Both sides are trimmed but not lowercased, so this match is
                                ' case-sensitive; an empty entry left by a trailing comma is
                                ' skipped by the second test.
                                If oItm.SenderEmailAddress.ToString.Trim = arrAdditionalEmail(x).Trim And arrAdditionalEmail(x).Trim <> "" Then
                                    CheckIntimationAndAcknowledgement(oItm, arrAdditionalEmail(x).Trim)
                                End If
                            Next
                        End If
                    End If

                Next
            End If

        Else
            ' Each subfolder name is tested against a list of Outlook system folders; the empty
            ' Case lines from Suggested Contacts to Drafts match and do nothing, so those folders
            ' are skipped, while Inbox and every other name recurse.
            For i = 1 To oFld.Folders.Count
                oSubFld = oFld.Folders.Item(i)
                'Re-Call This Function
                Select Case oSubFld.Name
                    Case "Suggested Contacts"
                    Case "Deleted Items"
                    Case "Sent Items"
                    Case "Calendar"
                    Case "Contacts"
                    Case "Journal"
                    Case "Notes"
                    Case "Outbox"
                    Case "RSS Feeds"
                    Case "Tasks"
                    Case "Search Folders"
                    Case "Drafts"
                    Case "Inbox"
                        ' The status label shows the folder currently entered; it is overwritten
                        ' by the deeper calls.
                        lblStatus.Text = "Checking Folder: " & oSubFld.Name
                        RecursiveCheckMail(oSubFld)
                    Case Else
                        lblStatus.Text = "Checking Folder: " & oSubFld.Name
                        RecursiveCheckMail(oSubFld)
                End Select

            Next
        End If

Ex:
        Exit Sub
' Resume Ex clears the error state so that the caller continues normally after the abandoned
' folder.
L1:
        Resume Ex
    End Sub

    ''' <summary>
    ''' Outlook path of the mail check: logs on to the MAPI session, recurses through every
    ''' top-level store, rescans the default Inbox, then stores the previous day as the new search
    ''' date and terminates the application with End.
    ''' </summary>
    Private Sub CheckMail2()
        On Error GoTo L1
        If blnManualRun = True Then
            ' Shown only for runs started with the manual flag, so scheduled runs do not block on
            ' a dialog.
            MsgBox("Mail checking startted ...Please wait", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        End If
        ' Lets the form repaint and process pending messages before the blocking Outlook work
        ' starts.
        Application.DoEvents()
        Dim oOl As New Microsoft.Office.Interop.Outlook.Application
        Dim oFld As Microsoft.Office.Interop.Outlook.Folder
        Dim oSubFld As Microsoft.Office.Interop.Outlook.Folder
        Dim oFld2 As Microsoft.Office.Interop.Outlook.Folder

        ' The MAPI namespace gives access to all stores of the profile; its Folders collection
        ' holds one top-level folder per store.
        Dim oNs As Microsoft.Office.Interop.Outlook.NameSpace = oOl.GetNamespace("MAPI")
        Dim x As Short
        Dim i As Double
        Dim oItms As Microsoft.Office.Interop.Outlook.Items
        Dim oItm As Microsoft.Office.Interop.Outlook.MailItem
        Dim arrAdditionalEmail() As String

        ' Logon with no arguments uses the default profile; the matching Logoff happens both on
        ' success and in the L1 handler.
        oNs.Logon()
        'Checking Activities of All Subfolders
        For i = 1 To oNs.Folders.Count
            oSubFld = oNs.Folders.Item(i)
            lblStatus.Text = "Checking Folder: " & oSubFld.Name
            RecursiveCheckMail(oSubFld)
        Next


        'Code For InBox 
        oFld2 = oNs.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderInbox)
        If txtAdditionalEmail.Text.Trim <> "" Then
            arrAdditionalEmail = txtAdditionalEmail.Text.Split(",")
        End If

        ' Items are taken once into oItms so that Count and the indexer refer to the same
        ' collection during the loop.
        oItms = oFld2.Items
        lblStatus.Text = "Checking Mails in Folder " & oFld2.Name

        'Checking mail of Inbox Folder
        'Mail should be Checked in Reverse order as To recebe New mails First
        On Error Resume Next
        For i = oItms.Count To 1 Step -1
            oItm = oItms(i)
            ' Strict comparison here: an item must be newer than the search date.
            If oItm.ReceivedTime > mskSearchDate.Text Then
                If oItm.SenderEmailAddress.ToLower = "intimations@tdscpc.gov.in" Then
                    CheckIntimationAndAcknowledgement(oItm, "intimations@tdscpc.gov.in")
                ElseIf oItm.SenderEmailAddress.ToLower = "intimations@cpc.gov.in" Then
                    CheckIntimationAndAcknowledgement(oItm, "intimations@cpc.gov.in")
                ElseIf Not IsNothing(arrAdditionalEmail) Then
                    For x = 0 To arrAdditionalEmail.Length - 1
                        ' Both sides are lowercased but only the sender is trimmed, so entries
                        ' must be written without surrounding spaces to match in this loop.
                        If oItm.SenderEmailAddress.ToString.Trim.ToLower = arrAdditionalEmail(x).ToLower And arrAdditionalEmail(x).Trim.ToLower <> "" Then
                            CheckIntimationAndAcknowledgement(oItm, arrAdditionalEmail(x).ToLower)
                        End If
                    Next
                End If
            End If
        Next

        ' Reached after the Inbox loop even if individual items failed, because errors are being
        ' skipped.
        lblStatus.Text = "Checking Completed"
        If blnManualRun = True Then
            MsgBox("Checking Mail Completed Successfully", MsgBoxStyle.Information)
        End If
        ' The session is closed before the database update so Outlook is released even if the
        ' update fails.
        oNs.Logoff()

        'Set mail checking date back to current date such that we can avoid repeated download of attachments for the repeatative days
        Dim cmdUpdateDataBase As New SqlClient.SqlCommand
        Dim strsqlcmd As String

        ' SearchDate is written as dd/MM/yyyy text for the previous day; Form1_Load copies it into
        ' mskSearchDate on the next start, so that run only considers mails newer than yesterday.
        strsqlcmd = "Update [TDS_TDSMailManager] Set SearchDate='" & Date.Today.AddDays(-1).ToString("dd/MM/yyyy") & "'"
        ' Reopens cnTPTDS if needed before the command is built on it.
        DataGateway.CheckDatabaseConnection()
        cmdUpdateDataBase = New SqlClient.SqlCommand(strsqlcmd, cnTPTDS)
        ' The update has no Where clause, so every row of the settings table gets the new date;
        ' Form1_Load reads only the first one.
        cmdUpdateDataBase.ExecuteNonQuery()
        cmdUpdateDataBase = Nothing
        End
Ex:
        Exit Sub
' Reached only for errors raised before On Error Resume Next took over; the error is shown, the
' Outlook session closed, and the Sub returns to its caller instead of ending the process, so
' Form1_Load goes on to its own SearchDate update.
L1:
        MsgBox(Err.Description)
        oNs.Logoff()

    End Sub

    ''' <summary>
    ''' Manual trigger of the Outlook check; like the startup path it ends the application after a
    ''' successful run.
    ''' </summary>
    Private Sub btnCheckMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckMail.Click
        CheckMail2()
    End Sub

    ''' <summary>
    ''' Turns one Outlook mail item into a TDS_TDSMailRegister row. It cleans the subject to
    ''' classify the mail, accepts other senders only when the body quotes a CPC address, parses
    ''' quarter, financial year and form type from the body, takes the TAN from the first PDF or ZIP
    ''' file name or, for registration mails, from the body, and looks it up in dtAssessee. A row is
    ''' inserted and the attachment saved only when no row has the same hash code and receipt date.
    ''' </summary>
    Private Sub CheckIntimationAndAcknowledgement(ByVal oMailItem As Microsoft.Office.Interop.Outlook.MailItem, ByVal strEmail As String)
        ' Any error shows its description in a message box and abandons this mail; the calling
        ' loop carries on with the next item.
        On Error GoTo L0
        Application.DoEvents()
        Dim oAtmts As Microsoft.Office.Interop.Outlook.Attachments
        Dim curDate As Date
        Dim dynObj As Object
        Dim blnAckValue As Boolean
        Dim i As Long
        Dim intAssesseeNo As Long

        Dim cmdOleDB As New OleDb.OleDbCommand
        Dim cmdOleDBSmtp As New OleDb.OleDbCommand
        Dim strBodyText As String
        Dim strfilename As String = ""
        Dim strFileType As String
        Dim strTAN As String
        Dim strFileNo As String
        Dim strAssesseeName As String
        Dim strAttachmentPath As String
        Dim strAttachmentSmtpPath As String
        Dim strgetassessee_file_no As String
        Dim strSubject As String
        Dim strFY As String
        Dim strQuarter As String
        Dim strFormType As String
        Dim strMailType As String


        Dim strTranQuarter As String = ""
        strFormType = ""
        strAttachmentPath = ""
        strAttachmentSmtpPath = ""
        strFileType = ""
        strTAN = ""
        strFileNo = ""
        strAssesseeName = ""
        strSubject = ""
        strFY = ""
        strQuarter = ""
        strfilename = ""
        strgetassessee_file_no = ""

        ' Repeats the date filter with strict greater-than, so only items newer than the search
        ' date are recorded whatever test the caller applied.
        If oMailItem.ReceivedTime > mskSearchDate.Text Then
            strAttachmentPath = ""
            ' Forward prefixes and bulk or spam tags are stripped in these exact spellings so
            ' StartsWith below sees the original subject; other spellings such as a reply prefix
            ' stay and make the mail 'Other'.
            strSubject = oMailItem.Subject.ToString.Replace("FW:", "").Trim
            strSubject = strSubject.Replace("FWD:", "").Trim
            strSubject = strSubject.Replace("Fw:", "").Trim
            strSubject = strSubject.Replace("Fwd:", "").Trim
            strSubject = strSubject.Replace("[Bulk]", "").Trim
            strSubject = strSubject.Replace("[BULK]", "").Trim
            strSubject = strSubject.Replace("[Spam]", "").Trim
            strSubject = strSubject.Replace("[SPAM]", "").Trim
            ' Mail type comes from the start of the cleaned subject; 'Regular ' needs its trailing
            ' space, and anything else is recorded as 'Other'.
            If strSubject.StartsWith("Registration") = True Then
                strMailType = "Registration"
            ElseIf strSubject.StartsWith("Correction") = True Then
                strMailType = "Correction"
            ElseIf strSubject.StartsWith("Regular ") = True Then
                strMailType = "Regular"
            Else
                strMailType = "Other"
            End If


            ' The body is kept as Object and read through ToString in every test below; the same
            ' value goes into the MailBody column.
            dynObj = oMailItem.Body  'Extract the body of the message
            ' Mails from any sender other than the first fixed address, the second fixed address
            ' included, must quote one of the two CPC addresses in the body; otherwise the method
            ' returns without recording anything.
            If strEmail <> "intimations@tdscpc.gov.in" Then
                'Don't Mail From TDS CPC Sending Automatic Message
                If dynObj.ToString.Contains("intimations@tdscpc.gov.in") = False And dynObj.ToString.Contains("intimations@cpc.gov.in") = False Then
                    Exit Sub
                End If

            End If

            ' With attachments the quarter text and TAN come from the body and the file name;
            ' without attachments only registration mails yield a TAN, read from the body.
            If oMailItem.Attachments.Count > 0 Then
                'Check Whether Attach File is PDF or Zip
                If dynObj.ToString.IndexOf("Q1 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q1 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q2 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q2 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q3 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q3 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q4 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q4 of FY") + 1, 30)
                Else
                    strTranQuarter = ""
                End If
                ' An empty slice means no quarter marker was found; FY, quarter and form type then
                ' stay empty.
                If strTranQuarter <> "" Then
                    strTranQuarter = strTranQuarter.Trim
                    ' Worked example: in a trimmed slice beginning 'Q1 of FY 1234-35' the
                    ' characters at index 9 to 12 are '1234', so Val gives 1234 and strFY becomes
                    ' '1234-1235' while strQuarter is 'Q1'. A slice shorter than 13 characters
                    ' makes Substring fail and ends the method through L0.
                    strFY = strTranQuarter.Substring(9, 4) & "-" & Val(strTranQuarter.Substring(9, 4)) + 1
                    strQuarter = strTranQuarter.Substring(0, 2)
                    Dim strGetLastThreeCharText As String
                    ' The form type is read from the last three characters of the trimmed
                    ' 30-character slice; the code maps the ending '7EQ' to '27EQ' because that
                    ' name has four characters. Any other ending leaves strFormType empty.
                    strGetLastThreeCharText = Strings.Right(strTranQuarter, 3)
                    If strGetLastThreeCharText = "26Q" Then
                        strFormType = "26Q"
                    ElseIf strGetLastThreeCharText = "27Q" Then
                        strFormType = "27Q"
                    ElseIf strGetLastThreeCharText = "24Q" Then
                        strFormType = "24Q"
                    ElseIf strGetLastThreeCharText = "7EQ" Then
                        strFormType = "27EQ"
                    End If
                End If

                ' Only the first PDF or ZIP attachment counts, since the loop exits on the first
                ' hit; the extension test is case-sensitive, so '.PDF' or '.ZIP' is not
                ' recognised.
                For i = 1 To oMailItem.Attachments.Count

                    If oMailItem.Attachments.Item(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf oMailItem.Attachments.Item(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        ' Worked example: a file name starting 'ABCDXXXX5E' gives the ten
                        ' characters 'ABCDXXXX5E', which become 'ABCD%5E' below. A name shorter
                        ' than ten characters makes Substring fail and ends the method through L0.
                        strTAN = oMailItem.Attachments.Item(i).FileName.ToString.Substring(0, 10)
                        strfilename = oMailItem.Attachments.Item(i).FileName
                        If strTAN.Contains(" ") = True Then
                            strTAN = ""
                        Else
                            ' Uppercasing first lets a lowercase masked middle also be replaced; a
                            ' space within the first ten characters means the name holds no TAN
                            ' and strTAN is cleared instead.
                            strTAN = Replace(strTAN.ToUpper(), "XXXX", "%")
                        End If
                        Exit For
                    End If

                Next
                ' Attachments exist but none is a PDF or ZIP, so the mail is recorded as having no
                ' attachment.
                If strFileType = "" Then
                    strFileType = "No Attachment"
                End If
            ElseIf strMailType = "Registration" Then
                strFileType = "No Attachment"
                ' Registration mails carry the TAN in the body: the +6 skips the six characters of
                ' 'TAN - ' and the next ten characters are taken; no marker means no TAN.
                strTAN = If(dynObj.ToString.IndexOf("TAN -") <> -1, dynObj.ToString.Substring(dynObj.ToString.IndexOf("TAN -") + 6, 10), "")
                strfilename = ""
            Else
                ' Any other mail without attachments is recorded with no TAN, so it cannot be
                ' matched to an assessee.
                strFileType = "No Attachment"
                strfilename = ""
                strTAN = ""
            End If
            curDate = oMailItem.ReceivedTime
            ' strBodyText holds the receipt date as dd/MM/yyyy text, used both for the duplicate
            ' lookup and for the ReceiptDate column.
            strBodyText = curDate.ToString("dd/MM/yyyy")
            If strTAN <> "" Then
                ' The filter uses only the first four and last two characters, so the 'ABCD%5E'
                ' example becomes TAN Like 'ABCD%' And TAN Like '%5E', which tolerates the masked
                ' middle characters.
                strgetassessee_file_no = "TAN Like '" & strTAN.Substring(0, 4) & "%' And TAN Like '%" & Strings.Right(strTAN, 2).ToString & "'"
            Else
                strgetassessee_file_no = ""
            End If
            blnAckValue = False
            If strgetassessee_file_no <> "" Then
                ' The first matching assessee supplies the name, the full TAN from the table,
                ' AssesseeNo and File_No; with no match the partial TAN is kept and the assessee
                ' fields stay empty or zero.
                If dtAssessee.Select(strgetassessee_file_no).Length > 0 Then
                    strAssesseeName = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("Assessee_Name")
                    strTAN = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("TAN")
                    ' AssesseeNo is read through ToString and Val, so a DBNull or non-numeric
                    ' value gives 0.
                    intAssesseeNo = Val(dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("AssesseeNo").ToString)
                    strFileNo = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("File_No")
                Else
                    strAssesseeName = ""
                    strTAN = strTAN
                    intAssesseeNo = 0
                    strFileNo = ""
                End If
            Else
                strAssesseeName = ""
                strTAN = strTAN
                intAssesseeNo = 0
                strFileNo = ""
            End If

            Dim strMailHashCode As String
            ' The duplicate key is the hash code of the Outlook EntryID string, stored as text and
            ' combined with the receipt date in the lookup.
            strMailHashCode = oMailItem.EntryID.GetHashCode
            Dim daTDSMailRegister As New SqlClient.SqlDataAdapter
            Dim dsTDSMailRegister As New DataSet
            Dim dtTDSMailRegister As New DataTable
            'Checking the Data Exit or not
            strSql = "Select * From [TDS_TDSMailRegister]  Where HashCode =@HashCode And ReceiptDate =@ReceiptDate "
            ' The select is parameterised, and its result table also serves as the schema for the
            ' new row and for the INSERT that SqlCommandBuilder derives from it.
            Dim cmdTDSMailRegister As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmdTDSMailRegister.Parameters.AddWithValue("@HashCode", strMailHashCode)
            cmdTDSMailRegister.Parameters.AddWithValue("@ReceiptDate", strBodyText)
            daTDSMailRegister = New SqlClient.SqlDataAdapter(cmdTDSMailRegister)
            ' Fill creates the TDSMailRegister table in the DataSet even when no rows match, so
            ' the Rows.Count test below works for new mails.
            daTDSMailRegister.Fill(dsTDSMailRegister, "TDSMailRegister")
            dtTDSMailRegister = dsTDSMailRegister.Tables("TDSMailRegister")

            ' No existing row means the mail is new; only then is the attachment saved and the row
            ' inserted, so rerunning over the same mails adds nothing.
            If dtTDSMailRegister.Rows.Count = 0 Then
                blnAckValue = True
                Dim dtRow As DataRow
                dtRow = dtTDSMailRegister.NewRow

                ' strFileType is reset so the save loop decides the final Attachment value
                ' independently of the earlier scan.
                strFileType = "" ' This for Condition 
                For i = 1 To oMailItem.Attachments.Count
                    Dim strAttachpath As String
                    'FileType and File Name
                    If oMailItem.Attachments.Item(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf oMailItem.Attachments.Item(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        strAttachmentSmtpPath = ""
                        'Saving the TDS Mail FileTo TDS_MailManager
                        If IO.Directory.Exists(strSharedFolderPath & "\TDSMailManager") = False Then
                            IO.Directory.CreateDirectory(strSharedFolderPath & "\TDSMailManager")
                        End If
                        ' Path.GetFileName keeps only the name part of the attachment's file name,
                        ' so the file always lands directly in TDSMailManager.
                        strAttachmentSmtpPath = strSharedFolderPath & "\TDSMailManager\" & Path.GetFileName(oMailItem.Attachments.Item(i).FileName)
                        'Saving All TDS Mail To This Folder With Out Overwrite 
                        If File.Exists(strAttachmentSmtpPath) Then
                            Exit For
                        Else
                            oAtmts = oMailItem.Attachments
                            ' Attachments uses the same 1-based index as the loop, so the saved
                            ' file is the one whose name was just checked.
                            oAtmts.Item(i).SaveAsFile(strAttachmentSmtpPath)
                        End If
                        ' Only the first PDF or ZIP attachment is saved, matching the one used for
                        ' the TAN.
                        Exit For
                    End If
                Next

                If strFileType = "" Then
                    strFileType = "No Attachment" ' Removing Condition If pdf and Zip Not Get File 
                End If

                ' Every column is assigned here, including empty strings and zero for an unmatched
                ' assessee, while the POP3 and IMAP handlers leave empty values as DBNull.
                dtRow("AssesseeNo") = intAssesseeNo
                dtRow("ReceiptDate") = strBodyText
                dtRow("Assessee_Name") = strAssesseeName
                dtRow("TAN") = strTAN
                dtRow("MailType") = strMailType
                dtRow("MailSubject") = strSubject
                dtRow("MailBody") = dynObj
                dtRow("FY") = strFY
                dtRow("Quarter") = strQuarter
                dtRow("FormType") = strFormType
                dtRow("Attachment") = strFileType
                ' FileName holds the attachment's name as sent, not the saved path.
                dtRow("FileName") = strfilename.ToString
                dtRow("HashCode") = strMailHashCode
                dtRow("FileNo") = strFileNo
                dtTDSMailRegister.Rows.Add(dtRow)
                ' SqlCommandBuilder generates the INSERT from the select on the same adapter;
                ' Update then writes the single added row.
                Dim cmd As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(daTDSMailRegister)
                cmd.DataAdapter.Update(dtTDSMailRegister)
            End If
        Else

        End If
Ex:
        Exit Sub
' Errors inside the handler, such as a short file name or quarter slice, show the message and skip
' this mail.
L0:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' POP3 counterpart of the Outlook handler for SmtPop messages. The received date comes from
    ''' the raw header text, the body test only looks for the first fixed CPC address, and when an
    ''' assessee is matched the duplicate lookup uses TAN, date, mail type, FY, quarter and form
    ''' type instead of the message hash, so two such mails for the same return on the same day
    ''' produce one row.
    ''' </summary>
    Private Sub CheckIntimationAndAcknowledgementPop3(ByVal msg As SmtPop.MimeMessage, ByVal strEmail As String)
        On Error GoTo L0

        Dim curDate As Date
        Dim dynObj As Object
        Dim blnAckValue As Boolean
        Dim i As Integer
        Dim intAssesseeNo As Long
        Dim cmdOleDB As New OleDb.OleDbCommand
        Dim cmdOleDBSmtp As New OleDb.OleDbCommand
        Dim strBodyText As String
        Dim strfilename As String = ""
        Dim strFileType As String
        Dim strTAN As String
        Dim strFileNo As String
        Dim strAssesseeName As String
        Dim strAttachmentPath As String
        Dim strAttachmentSmtpPath As String
        Dim strgetassessee_file_no As String
        Dim strSubject As String
        Dim strSign As String
        Dim strFY As String
        Dim strQuarter As String
        Dim strFormType As String
        Dim strMailType As String
        Dim strMailReceivedOn As String
        Dim strTranQuarter As String = ""
        strFormType = ""
        strAttachmentPath = ""
        strAttachmentSmtpPath = ""
        strFileType = ""
        strTAN = ""
        strFileNo = ""
        strAssesseeName = ""
        strSubject = ""
        strFY = ""
        strQuarter = ""
        strfilename = ""
        strgetassessee_file_no = ""
        ' The raw header is split on ';' and the first 17 characters of the second piece are
        ' converted with CDate; a header without a semicolon or with a shorter piece raises an
        ' error that ends at L0.
        strMailReceivedOn = msg.m_header.Split(";")(1).Substring(0, 17)
        ' Strict comparison against the search date, as in the Outlook handler.
        If CDate(strMailReceivedOn) > mskSearchDate.Text Then
            strAttachmentPath = ""
            strSubject = msg.Subject.ToString.Replace("FW:", "").Trim
            strSubject = strSubject.Replace("Fw:", "").Trim
            strSubject = strSubject.Replace("Fwd:", "").Trim
            strSubject = strSubject.Replace("FWD:", "").Trim
            strSubject = strSubject.Replace("[Bulk]", "").Trim
            strSubject = strSubject.Replace("[BULK]", "").Trim
            strSubject = strSubject.Replace("[Spam]", "").Trim
            strSubject = strSubject.Replace("[SPAM]", "").Trim
            ' Same subject classification as the Outlook handler; 'Regular ' again needs its
            ' trailing space.
            If strSubject.StartsWith("Registration") = True Then
                strMailType = "Registration"
            ElseIf strSubject.StartsWith("Correction") = True Then
                strMailType = "Correction"
            ElseIf strSubject.StartsWith("Regular ") = True Then
                strMailType = "Regular"
            Else
                strMailType = "Other"
            End If
            strSign = Strings.Right(strSubject, 7).Substring(0, 4)
            ' The body is trimmed here before any search, unlike the Outlook handler.
            dynObj = msg.Body.Trim  'Extract the body of the message
            'Don't Mail From TDS CPC Sending Automatic Message if not any registeration or corerection mail
            If strEmail <> "intimations@tdscpc.gov.in" Then
                If dynObj.ToString.Contains("intimations@tdscpc.gov.in") = False Then
                    Exit Sub
                End If
            End If

            ' From here to the TAN filter the steps follow the Outlook handler: quarter slice,
            ' financial year, form type, first PDF or ZIP attachment and registration TAN.
            If msg.Attachments.Count > 0 Then
                'Check Whether Attach File is PDF or Zip
                If dynObj.ToString.IndexOf("Q1 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q1 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q2 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q2 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q3 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q3 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q4 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q4 of FY") + 1, 30)
                Else
                    strTranQuarter = ""
                End If
                If strTranQuarter <> "" Then
                    strTranQuarter = strTranQuarter.Trim
                    ' Same index-9 year parsing as in the Outlook handler, so '1234' gives
                    ' '1234-1235'.
                    strFY = strTranQuarter.Substring(9, 4) & "-" & Val(strTranQuarter.Substring(9, 4)) + 1
                    strQuarter = strTranQuarter.Substring(0, 2)
                    Dim strGetLastThreeCharText As String
                    strGetLastThreeCharText = Strings.Right(strTranQuarter, 3)
                    If strGetLastThreeCharText = "26Q" Then
                        strFormType = "26Q"
                    ElseIf strGetLastThreeCharText = "27Q" Then
                        strFormType = "27Q"
                    ElseIf strGetLastThreeCharText = "24Q" Then
                        strFormType = "24Q"
                    ElseIf strGetLastThreeCharText = "7EQ" Then
                        strFormType = "27EQ"
                    End If
                End If

                ' SmtPop attachments are read from index 1 up to Count, both in this scan and in
                ' the save loop below.
                For i = 1 To msg.Attachments.Count

                    If msg.Attachments.Item(i).Filename.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.Attachments.Item(i).Filename.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        ' The first ten characters of the first PDF or ZIP file name are the TAN
                        ' pattern, with its masked middle replaced by '%'.
                        strTAN = msg.Attachments.Item(i).Filename.ToString.Substring(0, 10)
                        strfilename = msg.Attachments.Item(i).Filename
                        If strTAN.Contains(" ") = True Then
                            strTAN = ""
                        Else
                            strTAN = Replace(strTAN.ToUpper(), "XXXX", "%")
                        End If
                        Exit For
                    End If

                Next
                If strFileType = "" Then
                    strFileType = "No Attachment"
                End If
            ElseIf strMailType = "Registration" Then
                strFileType = "No Attachment"
                strTAN = If(dynObj.ToString.IndexOf("TAN -") <> -1, dynObj.ToString.Substring(dynObj.ToString.IndexOf("TAN -") + 6, 10), "")
                strfilename = ""
            Else
                strFileType = "No Attachment"
                strfilename = ""
                strTAN = ""
            End If
            curDate = CDate(strMailReceivedOn)
            strBodyText = curDate.ToString("dd/MM/yyyy")
            If strTAN <> "" Then
                ' Same partial-TAN filter as the Outlook handler, built from the first four and
                ' last two characters.
                strgetassessee_file_no = "TAN Like '" & strTAN.Substring(0, 4) & "%' And TAN Like '%" & Strings.Right(strTAN, 2).ToString & "'"
            Else
                strgetassessee_file_no = ""
            End If
            If strgetassessee_file_no <> "" Then
                If dtAssessee.Select(strgetassessee_file_no).Length > 0 Then
                    strAssesseeName = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("Assessee_Name")
                    strTAN = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("TAN")
                    intAssesseeNo = Val(dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("AssesseeNo").ToString)
                    strFileNo = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("File_No")
                Else
                    strAssesseeName = ""
                    ' With no assessee match the attachment file name, or an empty string, is
                    ' stored in the TAN field instead of the partial pattern.
                    strTAN = strfilename
                    intAssesseeNo = 0
                    strFileNo = ""
                End If
            Else
                strAssesseeName = ""
                strTAN = strfilename
                intAssesseeNo = 0
                strFileNo = ""
            End If
            blnAckValue = False

            Dim strMailHashCode As String
            ' Hash of the MimeMessage object itself, used as the key only when no assessee was
            ' matched.
            strMailHashCode = msg.GetHashCode
            Dim daTDSMailRegister As New SqlClient.SqlDataAdapter
            Dim dsTDSMailRegister As New DataSet
            Dim dtTDSMailRegister As New DataTable
            'Checking the Data Exit or not
            If strAssesseeName <> "" Then
                strSql = "Select * From [TDS_TDSMailRegister]  Where TAN =@TAN And ReceiptDate =@ReceiptDate   And MailType =@MailType   And FY =@FY And Quarter=@Quarter And FormType=@FormType"
            Else
                strSql = "Select * From [TDS_TDSMailRegister]  Where HashCode =@HashCode"
            End If
            Dim cmdTDSMailRegister As New SqlClient.SqlCommand(strSql, cnTPTDS)
            ' All seven parameters are added for both query texts; those the chosen text does not
            ' reference are left unused by the query.
            cmdTDSMailRegister.Parameters.AddWithValue("@TAN", strTAN)
            cmdTDSMailRegister.Parameters.AddWithValue("@ReceiptDate", strBodyText)
            cmdTDSMailRegister.Parameters.AddWithValue("@MailType", strMailType)
            cmdTDSMailRegister.Parameters.AddWithValue("@FY", strFY)
            cmdTDSMailRegister.Parameters.AddWithValue("@Quarter", strQuarter)
            cmdTDSMailRegister.Parameters.AddWithValue("@FormType", strFormType)
            cmdTDSMailRegister.Parameters.AddWithValue("@HashCode", strMailHashCode)
            daTDSMailRegister = New SqlClient.SqlDataAdapter(cmdTDSMailRegister)
            daTDSMailRegister.Fill(dsTDSMailRegister, "TDSMailRegister")
            dtTDSMailRegister = dsTDSMailRegister.Tables("TDSMailRegister")
            ' Only a mail with no matching row is saved and inserted.
            If dtTDSMailRegister.Rows.Count = 0 Then
                blnAckValue = True
                Dim dtRow As DataRow
                dtRow = dtTDSMailRegister.NewRow

                strFileType = "" ' This for Condition 
                ' The save loop restarts from index 1, so the same first PDF or ZIP attachment is
                ' the one written to disk.
                For i = 1 To msg.Attachments.Count
                    Dim strAttachpath As String
                    'FileType and File Name
                    If msg.Attachments.Item(i).Filename.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.Attachments.Item(i).Filename.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        strAttachmentSmtpPath = ""
                        'Saving the TDS Mail FileTo TDS_MailManager
                        If IO.Directory.Exists(strSharedFolderPath & "\TDSMailManager") = False Then
                            IO.Directory.CreateDirectory(strSharedFolderPath & "\TDSMailManager")
                        End If
                        ' Only the name part of the attachment file name is kept, so the file
                        ' lands directly in TDSMailManager.
                        strAttachmentSmtpPath = strSharedFolderPath & "\TDSMailManager\" & Path.GetFileName(msg.Attachments.Item(i).Filename)
                        'Saving All TDS Mail To This Folder With Out Overwrite 
                        If File.Exists(strAttachmentSmtpPath) Then
                            ' An existing file of that name ends the loop without writing, so
                            ' earlier copies are never replaced.
                            Exit For
                        Else
                            Dim myQuotedPrintable As SmtPop.MimeAttachment
                            Dim myStream As System.IO.MemoryStream
                            Dim fs As System.IO.FileStream
                            myQuotedPrintable = msg.Attachments.Item(i)
                            ' The attachment content is taken as a MemoryStream and written whole
                            ' into a file opened with OpenWrite.
                            myStream = msg.Attachments.Item(i).GetStream()
                            fs = System.IO.File.OpenWrite(strAttachmentSmtpPath)
                            'this will give you the stream data in your file
                            myStream.WriteTo(fs)
                            myStream.Close()
                            fs.Close()
                        End If
                        Exit For
                    End If

                Next

                ' No PDF or ZIP attachment among the parts gives 'No Attachment' in the row.
                If strFileType = "" Then
                    strFileType = "No Attachment" ' Removing Condition If pdf and Zip Not Get File 
                End If

                ' Columns are filled only for non-empty values, leaving the rest DBNull; FY,
                ' Quarter and FormType are stored only when a TAN is known.
                If intAssesseeNo > 0 Then
                    dtRow("AssesseeNo") = intAssesseeNo

                End If
                dtRow("ReceiptDate") = strBodyText
                If strAssesseeName <> "" Then
                    dtRow("Assessee_Name") = strAssesseeName
                End If
                If strTAN <> "" Then
                    dtRow("TAN") = strTAN
                End If
                If strMailType <> "" Then
                    dtRow("MailType") = strMailType
                End If
                dtRow("MailSubject") = strSubject
                dtRow("MailBody") = dynObj
                If strFY <> "" And strTAN <> "" Then
                    dtRow("FY") = strFY
                End If
                If strQuarter <> "" And strTAN <> "" Then
                    dtRow("Quarter") = strQuarter
                End If
                If strFormType <> "" And strTAN <> "" Then
                    dtRow("FormType") = strFormType
                End If
                dtRow("Attachment") = strFileType
                dtRow("FileName") = strfilename.ToString
                dtRow("HashCode") = strMailHashCode
                If strFileNo <> "" Then
                    dtRow("FileNo") = strFileNo
                End If
                If dtTDSMailRegister.Rows.Count = 0 Then
                    dtTDSMailRegister.Rows.Add(dtRow)
                End If
                Dim cmd As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(daTDSMailRegister)
                ' Inserts the new row through commands generated from the select above.
                cmd.DataAdapter.Update(dtTDSMailRegister)

            End If
        Else

        End If
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    ''' <summary>
    ''' Startup routine for scheduled and manual runs: allows one instance, loads settings from
    ''' ApplicationSetting.xml and the TDS_TDSMailManager table, reads command-line arguments, runs
    ''' the configured mail source and, when that returns, writes the previous day as the next
    ''' search date and ends the process.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim strDashBoardconStr As String
        Dim blnManualCheck As Boolean
        Dim strSearchFromDate As String
        Dim strMailUserPWD As String
        Dim intMailSettingFlag As Int16
        Dim strPop3Host As String
        Dim strPort As String
        Dim strUserId As String
        Dim intUseSSL As Int16
        Dim intUseIMAP As Int16
        Dim strManualCheckArg As String
        Dim strCallerPCName As String
        Dim strManualRunArg As String


        ' Counts processes with this executable's name; a second instance shows a warning and ends
        ' at once, so two runs do not write into the same folder and table together.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            MsgBox("Another Instance of " & Application.ProductName & " (For Checking Mails from Outlook/Pop3)  is already running." & vbCrLf & " Please wait untill the process is completed", MsgBoxStyle.Exclamation)
            End
        End If
        ' The settings file sits next to the executable.
        Dim xmlFileLocation As String = System.Windows.Forms.Application.StartupPath & "\ApplicationSetting.xml"
        ' Without the settings file the Sub returns and the form stays open with nothing loaded.
        If Dir(xmlFileLocation) = "" Then
            Exit Sub
        Else
            ' ReadXml fills dsApplicationSetting; each setting is a row of its first table with
            ' KeyName and KeyValue columns.
            dsApplicationSetting.ReadXml(xmlFileLocation)
        End If

        ' A missing key leaves the related value as it was or applies the default given in the
        ' Else branch.
        If dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'").Length > 0 Then
            strRegConnectionString = dsApplicationSetting.Tables(0).Select("KeyName ='SQLConnectionString'")(0).Item("KeyValue")
        End If

        If dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'").Length > 0 Then
            strSharedFolderPath = dsApplicationSetting.Tables(0).Select("KeyName ='SharedFolder'")(0).Item("KeyValue")
        End If
        ' An empty or missing SharedFolder falls back to the application folder, which becomes the
        ' parent of TDSMailManager.
        If strSharedFolderPath = "" Then
            strSharedFolderPath = System.Windows.Forms.Application.StartupPath
        End If

        ' The SQL server name defaults to an empty string when the key is absent.
        If dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'").Length > 0 Then
            strSQLServerName = dsApplicationSetting.Tables(0).Select("KeyName ='SQlServerName'")(0).Item("KeyValue")
        Else
            strSQLServerName = ""
        End If

        If dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'").Length > 0 Then
            strServerName = dsApplicationSetting.Tables(0).Select("KeyName ='ServerPCName'")(0).Item("KeyValue")
        Else
            ' No ServerPCName means this machine is treated as the server.
            strServerName = UCase(SystemInformation.ComputerName)
        End If

        blnClient = False
        ' blnClient is True when the configured server name differs from this computer's name,
        ' compared trimmed and case-insensitively.
        If strServerName.Trim.ToUpper <> SystemInformation.ComputerName.Trim.ToUpper Then
            blnClient = True
        End If

        Dim strTDSMailManagerDatabasePCName As String
        Dim args As Object

        ' This computer's name is what a manual caller must name in argument 4.
        strTDSMailManagerDatabasePCName = My.Computer.Name
        ' args(0) is the executable path; the code reads positions 1 to 4, and positions that are
        ' missing are skipped under On Error Resume Next further down.
        args = Environment.GetCommandLineArgs()
        optOutlook.Checked = True

        ' The whole assessee table is loaded once into dtAssessee; every handler matches TANs
        ' against this in-memory copy.
        DataGateway.CheckDatabaseConnection()
        strSql = "Select * From [TDS_AssesseeInfo]"
        daAssessee = New SqlClient.SqlDataAdapter(strSql, cnTPTDS)
        daAssessee.Fill(dsAssessee, "AssesseeInfo")
        dtAssessee = dsAssessee.Tables("AssesseeInfo")


        Dim dsDocumentSetting As New DataSet
        Dim dtDocumentSetting As New DataTable
        ' TDS_TDSMailManager holds the mail settings; only row 0 is read.
        strSql = "Select * From [TDS_TDSMailManager]"
        Dim daDocumentSetting As New SqlDataAdapter(strSql, cnTPTDS)
        daDocumentSetting.Fill(dsDocumentSetting, "DocumentSetting")
        dtDocumentSetting = dsDocumentSetting.Tables("DocumentSetting")

        ' With no settings row there is nothing to check, so the application ends.
        If dtDocumentSetting.Rows.Count = 0 Then
            End
        End If

        blnManualCheck = False

        ' From here errors no longer end the program; a missing argument leaves its variable empty
        ' and the tests below treat it as not set.
        On Error Resume Next
        strManualCheckArg = args(3)
        ' Argument 3 equal to '1' marks a manual check; such a run must name the calling computer
        ' in argument 4.
        If strManualCheckArg = "1" Then
            blnManualCheck = True
        End If
        strCallerPCName = args(4)
        ' A manual check requested from a computer whose name differs, ignoring case, ends at
        ' once.
        If Not UCase(strCallerPCName) = UCase(strTDSMailManagerDatabasePCName) And blnManualCheck Then
            End
        End If
        ' A manual check that names no caller also ends.
        If blnManualCheck And strCallerPCName = "" Then
            End
        End If
        ' -1 marks the mail setting as not yet read; the branch below shows a hint for it.
        intMailSettingFlag = -1
        intUseIMAP = 0
        strSearchFromDate = ""
        ' strDashBoardconStr ends up as the same literal that the If below compares with, so the
        ' settings branch runs whenever this point is reached.
        strDashBoardconStr = args(1)
        strDashBoardconStr = "LAUNCH_KEY_PLACEHOLDER"

        If dtDocumentSetting.Rows.Count = 0 Then
            Exit Sub
        End If

        If strDashBoardconStr = "LAUNCH_KEY_PLACEHOLDER" Then
            On Error Resume Next

            If dtDocumentSetting.Rows.Count > 0 Then

                ' Each column is read with DBNull turned into an empty string or 0; Val then turns
                ' text flags into numbers, so a DBNull SettingFlag becomes 0 and selects the
                ' Outlook path. The flag stays -1 only when reading its column fails.
                If Val((IIf(IsDBNull(dtDocumentSetting.Rows(0)("PrefixFileNo")), "", dtDocumentSetting.Rows(0)("PrefixFileNo")))) = 1 Then
                    chkPrefixFileNo.Checked = True
                Else
                    chkPrefixFileNo.Checked = False
                End If
                strPop3Host = IIf(IsDBNull(dtDocumentSetting.Rows(0)("Pop3Host")), "", dtDocumentSetting.Rows(0)("Pop3Host"))
                strPort = IIf(IsDBNull(dtDocumentSetting.Rows(0)("PortNumber")), "", dtDocumentSetting.Rows(0)("PortNumber"))
                strUserId = IIf(IsDBNull(dtDocumentSetting.Rows(0)("LoginID")), "", dtDocumentSetting.Rows(0)("LoginID"))
                strMailUserPWD = IIf(IsDBNull(dtDocumentSetting.Rows(0)("UserPassword")), "", dtDocumentSetting.Rows(0)("UserPassword"))
                intMailSettingFlag = Val(IIf(IsDBNull(dtDocumentSetting.Rows(0)("SettingFlag")), "", dtDocumentSetting.Rows(0)("SettingFlag")))
                intUseSSL = Val(IIf(IsDBNull(dtDocumentSetting.Rows(0)("UseSSL")), 0, dtDocumentSetting.Rows(0)("UseSSL")))
                intUseIMAP = Val(IIf(IsDBNull(dtDocumentSetting.Rows(0)("UseIMAP")), 0, dtDocumentSetting.Rows(0)("UseIMAP")))
                ' The additional addresses go into the text box, where every check routine splits
                ' them on commas.
                txtAdditionalEmail.Text = IIf(IsDBNull(dtDocumentSetting.Rows(0)("AdditionalEmail")), "", dtDocumentSetting.Rows(0)("AdditionalEmail"))
                strSearchFromDate = IIf(IsDBNull(dtDocumentSetting.Rows(0)("SearchDate")), "", dtDocumentSetting.Rows(0)("SearchDate"))

            End If
            ' Argument 2 equal to 1 turns on the start and completion message boxes.
            strManualRunArg = args(2)
            If strManualRunArg = 1 Then
                blnManualRun = True
            End If
            ' The stored SearchDate becomes the filter held in mskSearchDate; without one a fixed
            ' default start date is used.
            If strSearchFromDate <> "" Then
                mskSearchDate.Text = strSearchFromDate
            Else
                mskSearchDate.Text = "01/04/2013"
            End If

            ' SettingFlag 0 selects Outlook; 1 selects a mail server, using IMAP only when both
            ' UseSSL and UseIMAP are 1 and the OpenPop POP3 client otherwise, with SSL as
            ' configured.
            If intMailSettingFlag = -1 Then
                MsgBox("Please Provide the Setting for the mail checking of Intimation and Acknwledgement from CPC", MsgBoxStyle.Information)
            ElseIf intMailSettingFlag = 0 Then
                ' Zero-byte PDFs are deleted before every check so that their attachments can be
                ' saved again.
                DeleteZeroSizeFile()
                Application.DoEvents()
                CheckMail2()
                Application.DoEvents()
            ElseIf intMailSettingFlag = 1 Then
                ' Stored server settings fill the text boxes only when non-empty; the check
                ' routines read host, port and credentials from these boxes.
                If strPop3Host <> "" Then
                    txtPop3Host.Text = strPop3Host

                End If
                If strPort <> "" Then
                    txtPort.Text = strPort
                End If
                If strUserId <> "" Then
                    txtUserID.Text = strUserId
                End If
                If strMailUserPWD <> "" Then
                    txtPassword.Text = strMailUserPWD
                End If
                ' UseIMAP is consulted only together with UseSSL equal to 1; without SSL the POP3
                ' routine runs regardless of UseIMAP.
                If intUseSSL = 1 Then
                    If intUseIMAP = 1 Then
                        DeleteZeroSizeFile()
                        Application.DoEvents()
                        CheckMailIMAPSSL(intUseSSL)
                    Else
                        DeleteZeroSizeFile()
                        Application.DoEvents()
                        CheckMailPop3SSL(intUseSSL)
                    End If
                Else
                    DeleteZeroSizeFile()
                    Application.DoEvents()
                    CheckMailPop3SSL(intUseSSL)
                End If
            End If

        End If
        ' The Outlook, IMAP and POP3 routines end the process themselves when they finish, so this
        ' update runs when a routine returns early, for example after an Outlook error or a failed
        ' IMAP login, or when no routine ran.
        Dim cmdUpdateDataBase As New SqlClient.SqlCommand
        strSql = "Update [TDS_TDSMailManager] Set SearchDate='" & Date.Today.AddDays(-1).ToString("dd/MM/yyyy") & "'"
        DataGateway.CheckDatabaseConnection()
        cmdUpdateDataBase = New SqlClient.SqlCommand(strSql, cnTPTDS)
        ' Same unfiltered update as at the end of CheckMail2: every settings row gets the previous
        ' day.
        cmdUpdateDataBase.ExecuteNonQuery()
        cmdUpdateDataBase = Nothing

        End
Ex:
        Exit Sub
' Any error before the Resume Next section, such as an unreachable database, ends the application
' without a message.
L0:
        End

    End Sub


    ''' <summary>
    ''' Reads a POP3 mailbox with the SmtPop client, newest message first, and passes mails from the
    ''' first fixed CPC address or an additional address to CheckIntimationAndAcknowledgementPop3;
    ''' it ends the application when done.
    ''' </summary>
    Private Sub CheckMailPop3()
        On Error GoTo L01
        Dim intCount As Long
        Dim i As Long
        Dim msg As SmtPop.MimeMessage
        Dim lngRecNbr As Long
        Dim arrAdditionalEmail() As String
        Dim x As Short
        Dim blnValue As Boolean
        Dim msgIds() As SmtPop.POPMessageId
        Dim currentMessageId As SmtPop.POPMessageId
        Dim mymimereader As SmtPop.POPReader

        Dim pop3Client As New SmtPop.POP3Client
        If blnManualRun = True Then
            MsgBox("Mail checking startted ...Please wait or you can continue your other work untill you will get message like Checking Mail Completed Successfully", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        End If
        ' A receive timeout of 0 is set before opening; server, port and credentials come from the
        ' form's text boxes.
        pop3Client.ReceiveTimeout = 0
        ' CInt on the port box raises an error for an empty or non-numeric port, which reaches L01
        ' with the login hint.
        pop3Client.Open(txtPop3Host.Text, CInt(txtPort.Text), txtUserID.Text, txtPassword.Text)
        If txtAdditionalEmail.Text.Trim <> "" Then
            arrAdditionalEmail = txtAdditionalEmail.Text.Split(",")
        End If


        ' GetMailList returns the mailbox order; reversing it puts the newest messages first.
        msgIds = pop3Client.GetMailList
        Array.Reverse(msgIds)
        ' Set only after Open succeeded, so a connection or login failure reaches L01 with
        ' blnValue False and adds the login hint.
        blnValue = True
        On Error Resume Next

        If IsDBNull(msgIds) = False Then
            For Each id As SmtPop.POPMessageId In msgIds

                On Error Resume Next
                ' Each message is read through its own reader into a fresh MimeMessage, so no
                ' header data carries over between messages.
                mymimereader = pop3Client.GetMailReader(id)
                ' create a MimeMessage instance and use that for reading
                msg = New SmtPop.MimeMessage()
                msg.Read(mymimereader)
                ' Messages whose header could not be read are skipped.
                If msg.m_header.ToString <> "" Then
                    Dim curDate As String
                    ' Same header slice as in the handler: 17 characters after the first
                    ' semicolon, converted with CDate for the date filter.
                    curDate = msg.m_header.Split(";")(1).Substring(0, 17)
                    If CDate(curDate) > mskSearchDate.Text Then
                        ' The mailbox string carries angle brackets, so addresses are compared
                        ' with '<' and '>' around them after lowercasing.
                        If msg.AddressFrom(0).Mailbox.ToLower = "<intimations@tdscpc.gov.in>" Then
                            CheckIntimationAndAcknowledgementPop3(msg, "intimations@tdscpc.gov.in")
                        Else
                            For x = 0 To arrAdditionalEmail.Length - 1
                                If msg.AddressFrom(0).Mailbox.ToLower = "<" & arrAdditionalEmail(x).ToLower & ">" And arrAdditionalEmail(x).Trim <> "" Then
                                    CheckIntimationAndAcknowledgementPop3(msg, arrAdditionalEmail(x).ToLower)
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
        ' Quit closes the POP3 session before the completion message.
        pop3Client.Quit()

        If blnManualRun = True Then
            MsgBox("Checking Mail Completed Successfully", MsgBoxStyle.Information)
        End If

L00:
        End

' Shows the error, adds a login hint when the failure came before the session opened, then resumes
' at L00, which ends the application.
L01:
        MsgBox(Err.Description)
        If blnValue = False Then
            MsgBox("Can not login to mailserver. Please check the Pop3 setting you have given for mail checking", MsgBoxStyle.Information)
        End If
        Resume L00
    End Sub

    ''' <summary>
    ''' IMAP path over SSL with ImapX: connects and logs in, then in every folder except a list of
    ''' provider system folders searches for mail from the two fixed CPC addresses and from each
    ''' additional address. Each hit is saved to a temporary Test.eml file, reloaded as a CDO
    ''' message for attachment access and passed to CheckIntimationAndAcknowledgementPop3SSLIMAP
    ''' together with the ImapX text body.
    ''' </summary>
    Private Sub CheckMailIMAPSSL(intUseSSLSetting As Int16)
        On Error GoTo L01
        Dim im As ImapX.ImapClient
        Dim logResult As String
        Dim intIndex As Integer
        Dim msgs As ImapX.MessageCollection
        Dim lngRcd, lngAtt As Long
        Dim foldercollection As ImapX.FolderCollection
        ' The third argument turns SSL on; the port is parsed with Val, so an empty port box gives
        ' 0.
        im = New ImapX.ImapClient(txtPop3Host.Text, Val(txtPort.Text), True)
        ' Connection() returns a value kept in a String, which is then compared with True through
        ' VB's implicit conversion.
        logResult = im.Connection()
        Dim arrAdditionalEmail() As String
        Dim blnLoginResult As Boolean

        If logResult = True Then
            ' A failed connect or login shows a message and returns without ending the process, so
            ' Form1_Load goes on to its SearchDate update.
            blnLoginResult = im.LogIn(txtUserID.Text, txtPassword.Text)
            If blnLoginResult = False Then
                MsgBox("Login to Mail Server Unsuccessful. Please check the setting you have given. Also confirm correct ID and Password given", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            MsgBox("Login to Mail Server Unsuccessful. Please check the IMAP setting you have given. Also confirm IMAP is enable  in your email a/c", MsgBoxStyle.Information)
            Exit Sub
        End If

        If blnManualRun = True Then
            MsgBox("Mail checking startted ...Please wait or you can continue your other work untill you will get message like Checking Mail Completed Successfully", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        End If
        Dim x As Short
        Dim i As Double
        Dim msgOr As ImapX.Message
        Dim msgSmtp As ImapX.Message
        Dim msgGmail As ImapX.Message
        Dim ccmsgSmtp As CDO.Message
        Dim Smtpstream As ADODB.Stream
        Dim ccmsgOr As CDO.Message
        Dim streamOr As ADODB.Stream
        Dim ccmsgGmail As CDO.Message
        Dim streamGmail As ADODB.Stream

        ' The list is set to Nothing explicitly when the box is blank, so the IsNothing test in
        ' the folder loop skips the extra searches.
        If txtAdditionalEmail.Text.Trim <> "" Then
            arrAdditionalEmail = txtAdditionalEmail.Text.Split(",")
        Else
            arrAdditionalEmail = Nothing
        End If

        ' From here errors no longer mean a login problem, so L01 skips the login hint.
        blnLoginResult = True
        foldercollection = im.Folders

        ' The TDSMailManager folder is ensured before each folder is searched because Test.eml is
        ' written into it.
        For intIndex = 0 To foldercollection.Count - 1
            If System.IO.Directory.Exists(strSharedFolderPath & "\TDSMailManager") = False Then
                IO.Directory.CreateDirectory(strSharedFolderPath & "\TDSMailManager")
            End If
            ' Folder names listed with empty Case lines are skipped; every other folder name is
            ' searched.
            Select Case foldercollection.Item(intIndex).Name

                Case "Travel"
                Case "Drafts"
                Case "Sent Mail"
                Case "Starred"
                Case "Trash"
                Case "All Mail"
                Case "Receipts"
                Case "Work"
                Case "[Gmail]"
                Case "Important"
                Case Else
                    ' Search on the named folder returns the messages from that sender, or
                    ' Nothing, which the test below handles; results are walked from the last
                    ' index down to 0 so the newest come first.
                    msgs = im.Folders.Item(foldercollection.Item(intIndex).Name).Search("From <intimations@tdscpc.gov.in>", True)
                    If Not IsNothing(msgs) Then
                        'Mail should be Checked in Reverse order as To recebe New mails First
                        For lngRcd = msgs.Count - 1 To 0 Step -1
                            ' Resume Next inside the loop lets one unreadable message be skipped
                            ' without leaving the folder.
                            On Error Resume Next
                            msgOr = msgs.Item(lngRcd)
                            msgOr.Process()
                            ' Every message goes through the same file name, so the steps must
                            ' stay in order: save, load into CDO, handle, delete, before the next
                            ' message is saved.
                            msgOr.SaveAsEmlToFile(strSharedFolderPath & "\TDSMailManager\", "Test")
                            ccmsgOr = New CDO.Message
                            streamOr = ccmsgOr.GetStream()
                            streamOr.Type = ADODB.StreamTypeEnum.adTypeText
                            ' The .eml text is loaded into the CDO message's own stream, and Flush
                            ' commits it so Subject, SentOn and Attachments reflect the saved
                            ' mail.
                            streamOr.LoadFromFile(strSharedFolderPath & "\TDSMailManager\Test.eml")
                            streamOr.Flush()
                            ' The plain text body comes from the ImapX message, while dates and
                            ' attachments come from the CDO copy.
                            CheckIntimationAndAcknowledgementPop3SSLIMAP(ccmsgOr, msgOr.TextBody.TextData.ToString, "intimations@tdscpc.gov.in")
                            ' Deleting the temporary file keeps it from being mistaken for the
                            ' next message's copy.
                            System.IO.File.Delete(strSharedFolderPath & "\TDSMailManager\Test.eml")
                        Next
                    End If

                    ' Same pattern for the second fixed CPC address.
                    msgs = im.Folders.Item(foldercollection.Item(intIndex).Name).Search("From <intimations@cpc.gov.in>", True)
                    If Not IsNothing(msgs) Then
                        'Mail should be Checked in Reverse order as To recebe New mails First
                        For lngRcd = msgs.Count - 1 To 0 Step -1
                            On Error Resume Next
                            msgSmtp = msgs.Item(lngRcd)
                            msgSmtp.Process()
                            msgSmtp.SaveAsEmlToFile(strSharedFolderPath & "\TDSMailManager\", "Test")
                            ccmsgSmtp = New CDO.Message
                            Smtpstream = ccmsgSmtp.GetStream()
                            Smtpstream.Type = ADODB.StreamTypeEnum.adTypeText
                            Smtpstream.LoadFromFile(strSharedFolderPath & "\TDSMailManager\Test.eml")
                            Smtpstream.Flush()
                            CheckIntimationAndAcknowledgementPop3SSLIMAP(ccmsgSmtp, msgSmtp.TextBody.TextData.ToString, "intimations@cpc.gov.in")
                            System.IO.File.Delete(strSharedFolderPath & "\TDSMailManager\Test.eml")
                        Next
                    End If


                    ' Each non-empty additional address, as typed after splitting on commas, gets
                    ' its own search.
                    If Not IsNothing(arrAdditionalEmail) Then
                        For lngAtt = 0 To arrAdditionalEmail.Length - 1
                            If arrAdditionalEmail(lngAtt) <> "" Then
                                msgs = im.Folders.Item(foldercollection.Item(intIndex).Name).Search("From <" & arrAdditionalEmail(lngAtt) & ">", True)
                                If Not IsNothing(msgs) Then
                                    'Mail should be Checked in Reverse order as To recebe New mails First
                                    For lngRcd = msgs.Count - 1 To 0 Step -1
                                        On Error Resume Next
                                        msgGmail = msgs.Item(lngRcd)
                                        msgGmail.Process()
                                        msgGmail.SaveAsEmlToFile(strSharedFolderPath & "\TDSMailManager\", "Test")
                                        ccmsgGmail = New CDO.Message
                                        streamGmail = ccmsgGmail.GetStream()
                                        streamGmail.Type = ADODB.StreamTypeEnum.adTypeText
                                        streamGmail.LoadFromFile(strSharedFolderPath & "\TDSMailManager\Test.eml")
                                        streamGmail.Flush()
                                        ' The address itself is passed as strEmail, so the handler
                                        ' applies its body test to these mails.
                                        CheckIntimationAndAcknowledgementPop3SSLIMAP(ccmsgGmail, msgGmail.TextBody.TextData.ToString, arrAdditionalEmail(lngAtt))
                                        System.IO.File.Delete(strSharedFolderPath & "\TDSMailManager\Test.eml")
                                    Next
                                End If
                            End If
                        Next
                    End If


            End Select
        Next
        ' Logs out and disconnects before the completion message; L00 then ends the application.
        im.LogOut()
        im.Disconnect()

        If blnManualRun = True Then
            MsgBox("Checking Mail Completed Successfully", MsgBoxStyle.Information)
        End If
L00:
        End

' Errors before the session was fully set up add the login hint; every path resumes at L00 and
' ends the application.
L01:
        MsgBox(Err.Description)
        If blnLoginResult = False Then
            MsgBox("Can not login to mailserver. Please check the Pop3 setting you have given for mail checking", MsgBoxStyle.Information)
        End If
        Resume L00
    End Sub
    ''' <summary>
    ''' POP3 path with the OpenPop client, with or without SSL: authenticates, walks message numbers
    ''' from the highest down to 1 and hands mails from the first fixed CPC address or an additional
    ''' address to CheckIntimationAndAcknowledgementPop3SSL, then ends the application.
    ''' </summary>
    Private Sub CheckMailPop3SSL(intUseSSLSetting As Int16)
        On Error GoTo L01
        Dim intCount As Long
        Dim i As Long
        Dim msg As OpenPop.Mime.Message
        Dim arrAdditionalEmail() As String
        Dim x As Short
        Dim blnValue As Boolean

        Dim msgId As OpenPop.Pop3.Pop3Client = New OpenPop.Pop3.Pop3Client

        If blnManualRun = True Then
            MsgBox("Mail checking startted ...Please wait or you can continue your other work untill you will get message like Checking Mail Completed Successfully", MsgBoxStyle.Information Or MsgBoxStyle.OkCancel)
        End If
        ' SSL is used only when the stored setting is exactly 1.
        msgId.Connect(txtPop3Host.Text, CInt(txtPort.Text), IIf(intUseSSLSetting = 1, True, False))
        msgId.Authenticate(txtUserID.Text, txtPassword.Text)
        If txtAdditionalEmail.Text.Trim <> "" Then
            arrAdditionalEmail = txtAdditionalEmail.Text.Split(",")
        End If

        ' Set only after Connect and Authenticate succeed, so their failures reach L01 with the
        ' login hint.
        blnValue = True
        ' OpenPop message numbers run from 1 to this count; counting down handles the newest
        ' first.
        intCount = msgId.GetMessageCount()
        For i = intCount To 1 Step -1
            ' Errors for a single message are skipped so the loop goes on with the next number.
            On Error Resume Next
            If IsDBNull(msgId.GetMessage(CInt(i))) = False Then

                msg = msgId.GetMessage(CInt(i))
                ' OpenPop exposes the bare address, so the comparison uses no angle brackets and
                ' lowercases both sides.
                If msg.Headers.From.Address.ToLower = "intimations@tdscpc.gov.in" Then
                    CheckIntimationAndAcknowledgementPop3SSL(msgId.GetMessage(CInt(i)), "intimations@tdscpc.gov.in")
                Else
                    ' With no additional addresses the array is Nothing, and mails from other
                    ' senders are not recorded.
                    For x = 0 To arrAdditionalEmail.Length - 1

                        If msg.Headers.From.Address.ToString.ToLower = arrAdditionalEmail(x).ToLower And arrAdditionalEmail(x).ToLower <> "" Then
                            CheckIntimationAndAcknowledgementPop3SSL(msgId.GetMessage(CInt(i)), arrAdditionalEmail(x).ToLower)
                        End If
                    Next
                End If
            End If
        Next
        If blnManualRun = True Then
            MsgBox("Checking Mail Completed Successfully", MsgBoxStyle.Information)
        End If

L00:
        End

' Same error exit as the SmtPop routine: message, optional login hint, then End through L00.
L01:
        MsgBox(Err.Description)
        If blnValue = False Then
            MsgBox("Can not login to mailserver. Please check the Pop3 setting you have given for mail checking", MsgBoxStyle.Information)
        End If
        Resume L00
    End Sub
    ''' <summary>
    ''' OpenPop counterpart of the POP3 handler. The body is the first plain-text part or, failing
    ''' that, the HTML part; the date comes from the Date header through DateSent; attachments are
    ''' zero-based and written with a BinaryWriter. Classification, TAN lookup and the two-way
    ''' duplicate lookup follow the SmtPop handler, except that an unmatched TAN stays as the
    ''' partial pattern rather than the file name.
    ''' </summary>
    Private Sub CheckIntimationAndAcknowledgementPop3SSL(ByVal msg As OpenPop.Mime.Message, ByVal strEmail As String)
        On Error GoTo L0
        Dim intCount As Long
        Dim curDate As Date
        Dim dynObj As Object
        Dim blnAckValue As Boolean
        Dim i As Integer
        Dim intAssesseeNo As Long
        Dim mailMessage As OpenPop.Mime.MessagePart
        Dim mailBody As String
        Dim cmdOleDB As New OleDb.OleDbCommand
        Dim cmdOleDBSmtp As New OleDb.OleDbCommand
        Dim strBodyText As String
        Dim strfilename As String = ""
        Dim strFileType As String
        Dim strTAN As String
        Dim strFileNo As String
        Dim strAssesseeName As String
        Dim strAttachmentPath As String
        Dim strAttachmentSmtpPath As String
        Dim strgetassessee_file_no As String
        Dim strSubject As String
        Dim strDate As String
        Dim strSign As String
        Dim strFY As String
        Dim strQuarter As String
        Dim strFormType As String
        Dim strMailType As String
        Dim strMailReceivedOn As String
        Dim strTranQuarter As String = ""
        strFormType = ""
        strAttachmentPath = ""
        strAttachmentSmtpPath = ""
        strFileType = ""
        strTAN = ""
        strFileNo = ""
        strAssesseeName = ""
        strSubject = ""
        strDate = ""
        strFY = ""
        strQuarter = ""
        strfilename = ""
        strgetassessee_file_no = ""
        strMailReceivedOn = ""
        ' Plain text is preferred so the marker searches below work on text without HTML tags.
        mailMessage = msg.FindFirstPlainTextVersion
        If mailMessage Is Nothing Then mailMessage = msg.FindFirstHtmlVersion
        ' A message with neither text nor HTML part leaves mailMessage Nothing; this line then
        ' fails and L0 reports it.
        mailBody = mailMessage.GetBodyAsText
        strTAN = ""
        strFileType = ""
        strfilename = ""
        strDate = ""
        strSubject = ""
        strFY = ""
        strQuarter = ""
        strfilename = ""
        strMailReceivedOn = ""
        strFormType = ""
        strgetassessee_file_no = ""
        strFileNo = ""
        strTranQuarter = ""
        strMailType = ""

        ' DateSent is taken from the message's Date header and compared with the search date text.
        If msg.Headers.DateSent > mskSearchDate.Text Then
            strDate = ""
            ' Same subject cleaning and classification as the other handlers.
            strSubject = msg.Headers.Subject.ToString.Replace("FW:", "").Trim
            strSubject = strSubject.Replace("Fw:", "").Trim
            strSubject = strSubject.Replace("Fwd:", "").Trim
            strSubject = strSubject.Replace("FWD:", "").Trim
            strSubject = strSubject.Replace("[Bulk]", "").Trim
            strSubject = strSubject.Replace("[BULK]", "").Trim
            strSubject = strSubject.Replace("[Spam]", "").Trim
            strSubject = strSubject.Replace("[SPAM]", "").Trim

            If strSubject.StartsWith("Registration") = True Then
                strMailType = "Registration"
            ElseIf strSubject.StartsWith("Correction") = True Then
                strMailType = "Correction"
            ElseIf strSubject.StartsWith("Regular ") = True Then
                strMailType = "Regular"
            Else
                strMailType = "Other"
            End If

            dynObj = mailBody  'Extract the body of the message
            ' A sender other than the first fixed address is accepted only when the body quotes
            ' that address.
            If strEmail <> "intimations@tdscpc.gov.in" Then
                'Don't Mail From TDS CPC Sending Automatic Message
                If dynObj.ToString.Contains("intimations@tdscpc.gov.in") = False Then
                    Exit Sub
                End If
            End If

            ' FindAllAttachments is called again for every access below; its count decides whether
            ' the attachment branch runs.
            If msg.FindAllAttachments.Count > 0 Then
                'Check Whether Attach File is PDF or Zip
                If dynObj.ToString.IndexOf("Q1 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q1 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q2 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q2 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q3 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q3 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q4 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q4 of FY") + 1, 30)
                Else
                    strTranQuarter = ""
                End If
                If strTranQuarter <> "" Then
                    strTranQuarter = strTranQuarter.Trim
                    ' Same index-9 year parsing, so '1234' gives '1234-1235'.
                    strFY = strTranQuarter.Substring(9, 4) & "-" & Val(strTranQuarter.Substring(9, 4)) + 1
                    strQuarter = strTranQuarter.Substring(0, 2)
                    Dim strGetLastThreeCharText As String
                    strGetLastThreeCharText = Strings.Right(strTranQuarter, 3)
                    If strGetLastThreeCharText = "26Q" Then
                        strFormType = "26Q"
                    ElseIf strGetLastThreeCharText = "27Q" Then
                        strFormType = "27Q"
                    ElseIf strGetLastThreeCharText = "24Q" Then
                        strFormType = "24Q"
                    ElseIf strGetLastThreeCharText = "7EQ" Then
                        strFormType = "27EQ"
                    End If
                End If

                ' FindAllAttachments is zero-based, so the loop runs from 0 to Count - 1.
                For i = 0 To msg.FindAllAttachments.Count - 1

                    If msg.FindAllAttachments(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.FindAllAttachments(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        ' First ten characters of the first PDF or ZIP name, with the masked
                        ' middle turned into '%'.
                        strTAN = msg.FindAllAttachments(i).FileName.ToString.Substring(0, 10)
                        strfilename = msg.FindAllAttachments(i).FileName
                        If strTAN.Contains(" ") = True Then
                            strTAN = ""
                        Else
                            strTAN = Replace(strTAN.ToUpper(), "XXXX", "%")
                        End If
                        Exit For
                    End If

                Next
                If strFileType = "" Then
                    strFileType = "No Attachment"
                End If
            ElseIf strMailType = "Registration" Then
                strFileType = "No Attachment"
                ' Registration TAN taken from the ten characters after 'TAN - ' in the body.
                strTAN = If(dynObj.ToString.IndexOf("TAN -") <> -1, dynObj.ToString.Substring(dynObj.ToString.IndexOf("TAN -") + 6, 10), "")
                strfilename = ""
            Else
                strFileType = "No Attachment"
                strfilename = ""
                strTAN = ""
            End If
            curDate = msg.Headers.DateSent
            ' ReceiptDate text is built from the sent date, in dd/MM/yyyy form.
            strBodyText = curDate.ToString("dd/MM/yyyy")
            If strTAN <> "" Then
                ' Same partial-TAN filter from the first four and last two characters.
                strgetassessee_file_no = "TAN Like '" & strTAN.Substring(0, 4) & "%' And TAN Like '%" & Strings.Right(strTAN, 2).ToString & "'"
            Else
                strgetassessee_file_no = ""
            End If
            blnAckValue = False
            If strgetassessee_file_no <> "" Then
                If dtAssessee.Select(strgetassessee_file_no).Length > 0 Then
                    strAssesseeName = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("Assessee_Name")
                    strTAN = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("TAN")
                    intAssesseeNo = Val(dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("AssesseeNo").ToString)
                    strFileNo = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("File_No")
                Else
                    strAssesseeName = ""
                    ' Unmatched mails keep the partial TAN pattern here.
                    strTAN = strTAN
                    intAssesseeNo = 0
                    strFileNo = ""
                End If
            Else
                strAssesseeName = ""
                strTAN = strTAN
                intAssesseeNo = 0
                strFileNo = ""
            End If
            blnAckValue = False

            Dim strMailHashCode As String
            ' Hash of the OpenPop message object, used as the key only for mails without a matched
            ' assessee.
            strMailHashCode = msg.GetHashCode
            Dim daTDSMailRegister As New SqlClient.SqlDataAdapter
            Dim dsTDSMailRegister As New DataSet
            Dim dtTDSMailRegister As New DataTable
            'Checking the Data Exit or not
            If strAssesseeName <> "" Then
                strSql = "Select * From [TDS_TDSMailRegister]  Where TAN =@TAN And ReceiptDate =@ReceiptDate   And MailType =@MailType   And FY =@FY And Quarter=@Quarter And FormType=@FormType"

            Else
                ' Unmatched mails are deduplicated by hash code alone.
                strSql = "Select * From [TDS_TDSMailRegister]  Where HashCode =@HashCode"
            End If
            Dim cmdTDSMailRegister As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmdTDSMailRegister.Parameters.AddWithValue("@TAN", strTAN)
            cmdTDSMailRegister.Parameters.AddWithValue("@ReceiptDate", strBodyText)
            cmdTDSMailRegister.Parameters.AddWithValue("@MailType", strMailType)
            cmdTDSMailRegister.Parameters.AddWithValue("@FY", strFY)
            cmdTDSMailRegister.Parameters.AddWithValue("@Quarter", strQuarter)
            cmdTDSMailRegister.Parameters.AddWithValue("@FormType", strFormType)
            cmdTDSMailRegister.Parameters.AddWithValue("@HashCode", strMailHashCode)
            daTDSMailRegister = New SqlClient.SqlDataAdapter(cmdTDSMailRegister)
            daTDSMailRegister.Fill(dsTDSMailRegister, "TDSMailRegister")
            dtTDSMailRegister = dsTDSMailRegister.Tables("TDSMailRegister")
            ' Only a mail with no matching row is saved and inserted.
            If dtTDSMailRegister.Rows.Count = 0 Then
                blnAckValue = True
                Dim dtRow As DataRow
                dtRow = dtTDSMailRegister.NewRow
                ' Reset so that the save loop alone decides the Attachment column.
                strFileType = "" ' This for Condition 
                For i = 0 To msg.FindAllAttachments.Count - 1
                    Dim strAttachpath As String
                    'FileType and File Name
                    If msg.FindAllAttachments(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.FindAllAttachments(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        strAttachmentSmtpPath = ""
                        'Saving the TDS Mail FileTo TDS_MailManager
                        If IO.Directory.Exists(strSharedFolderPath & "\TDSMailManager") = False Then
                            IO.Directory.CreateDirectory(strSharedFolderPath & "\TDSMailManager")
                        End If
                        ' Only the name part of the attachment file name is kept, so the file
                        ' lands directly in TDSMailManager.
                        strAttachmentSmtpPath = strSharedFolderPath & "\TDSMailManager\" & Path.GetFileName(msg.FindAllAttachments(i).FileName)
                        'Saving All TDS Mail To This Folder With Out Overwrite 
                        If File.Exists(strAttachmentSmtpPath) Then
                            ' An existing file of that name ends the loop without writing.
                            Exit For
                        Else
                            ' FileMode.Create would replace a file, but the existence test above
                            ' has already ruled that out; the raw Body bytes are written as they
                            ' are.
                            Dim myfilestream As New FileStream(strAttachmentSmtpPath, FileMode.Create)
                            Dim mybnry As New BinaryWriter(myfilestream)
                            mybnry.Write(msg.FindAllAttachments(i).Body) : mybnry.Close()

                        End If
                        Exit For
                    End If

                Next
                If strFileType = "" Then
                    strFileType = "No Attachment" ' Removing Condition If pdf and Zip Not Get File 
                End If
                ' Columns are filled only for non-empty values, leaving the rest DBNull; FY,
                ' Quarter and FormType need a known TAN.
                If intAssesseeNo > 0 Then
                    dtRow("AssesseeNo") = intAssesseeNo
                End If
                dtRow("ReceiptDate") = strBodyText
                If strAssesseeName <> "" Then
                    dtRow("Assessee_Name") = strAssesseeName
                End If
                If strTAN <> "" Then
                    dtRow("TAN") = strTAN
                End If
                If strMailType <> "" Then
                    dtRow("MailType") = strMailType
                End If
                dtRow("MailSubject") = strSubject
                dtRow("MailBody") = dynObj
                If strFY <> "" And strTAN <> "" Then
                    dtRow("FY") = strFY
                End If
                If strQuarter <> "" And strTAN <> "" Then
                    dtRow("Quarter") = strQuarter
                End If
                If strFormType <> "" And strTAN <> "" Then
                    dtRow("FormType") = strFormType
                End If
                dtRow("Attachment") = strFileType
                dtRow("FileName") = strfilename.ToString
                dtRow("HashCode") = strMailHashCode
                If strFileNo <> "" Then
                    dtRow("FileNo") = strFileNo
                End If
                If dtTDSMailRegister.Rows.Count = 0 Then
                    dtTDSMailRegister.Rows.Add(dtRow)
                End If
                ' Inserts the new row through commands generated from the select above.
                Dim cmd As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(daTDSMailRegister)
                cmd.DataAdapter.Update(dtTDSMailRegister)

            End If
        End If

Ex:
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' IMAP handler working on a CDO message rebuilt from the saved .eml, with the plain text body
    ''' passed separately from ImapX. Subject, SentOn and attachments come from the CDO object;
    ''' attachments are 1-based and saved with SaveToFile. The remaining steps follow the SmtPop
    ''' handler, including storing the file name as TAN for unmatched mails.
    ''' </summary>
    Private Sub CheckIntimationAndAcknowledgementPop3SSLIMAP(ByVal msg As CDO.Message, ByVal msgBody As String, ByVal strEmail As String)
        On Error GoTo L0
        Dim intCount As Long
        Dim curDate As Date
        Dim dynObj As Object
        Dim blnAckValue As Boolean
        Dim i As Integer
        Dim intAssesseeNo As Long
        Dim mailBody As String
        Dim cmdOleDB As New SqlClient.SqlCommand
        Dim cmdOleDBSmtp As New SqlClient.SqlCommand
        Dim strBodyText As String
        Dim strfilename As String = ""
        Dim strFileType As String
        Dim strTAN As String
        Dim strFileNo As String
        Dim strAssesseeName As String
        Dim strAttachmentPath As String
        Dim strAttachmentSmtpPath As String
        Dim strgetassessee_file_no As String
        Dim strSubject As String
        Dim strSign As String
        Dim strFY As String
        Dim strQuarter As String
        Dim strFormType As String
        Dim strMailType As String
        Dim strMailReceivedOn As String
        Dim strTranQuarter As String = ""
        strFormType = ""
        strAttachmentPath = ""
        strAttachmentSmtpPath = ""
        strFileType = ""
        strTAN = ""
        strFileNo = ""
        strAssesseeName = ""
        strSubject = ""
        strFY = ""
        strQuarter = ""
        strfilename = ""
        strgetassessee_file_no = ""
        ' The body used for every search below is the ImapX text, not the CDO copy.
        mailBody = msgBody
        strTAN = ""
        strFileType = ""
        strfilename = ""
        strSign = ""
        strSubject = ""
        strFY = ""
        strQuarter = ""
        strFormType = ""
        strgetassessee_file_no = ""
        strFileNo = ""
        strTranQuarter = ""
        strMailType = ""
        ' SentOn from the CDO message is compared with the search date text.
        If msg.SentOn > mskSearchDate.Text Then
            strAttachmentPath = ""
            strSign = ""
            strSubject = msg.Subject.ToString.Replace("FW:", "").Trim
            strSubject = strSubject.Replace("Fw:", "").Trim
            strSubject = strSubject.Replace("FWD:", "").Trim
            strSubject = strSubject.Replace("Fwd:", "").Trim
            strSubject = strSubject.Replace("[Bulk]", "").Trim
            strSubject = strSubject.Replace("[BULK]", "").Trim
            strSubject = strSubject.Replace("[Spam]", "").Trim
            strSubject = strSubject.Replace("[SPAM]", "").Trim

            If strSubject.StartsWith("Registration") = True Then
                strMailType = "Registration"
            ElseIf strSubject.StartsWith("Correction") = True Then
                strMailType = "Correction"
            ElseIf strSubject.StartsWith("Regular ") = True Then
                strMailType = "Regular"
            Else
                strMailType = "Other"
            End If
            dynObj = mailBody  'Extract the body of the message
            ' Both fixed CPC addresses are exempt from the body test here; an additional sender
            ' must quote the first fixed address.
            If strEmail <> "intimations@tdscpc.gov.in" And strEmail <> "intimations@cpc.gov.in" Then
                'Don't Mail From TDS CPC Sending Automatic Message
                If dynObj.ToString.Contains("intimations@tdscpc.gov.in") = False Then
                    Exit Sub
                End If
            End If

            ' CDO attachments are counted from 1 to Count.
            If msg.Attachments.Count > 0 Then
                'Check Whether Attach File is PDF or Zip
                If dynObj.ToString.IndexOf("Q1 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q1 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q2 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q2 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q3 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q3 of FY") + 1, 30)
                ElseIf dynObj.ToString.IndexOf("Q4 of FY") <> -1 Then
                    strTranQuarter = Mid(dynObj.ToString, dynObj.ToString.IndexOf("Q4 of FY") + 1, 30)
                Else
                    strTranQuarter = ""
                End If
                If strTranQuarter <> "" Then
                    strTranQuarter = strTranQuarter.Trim
                    ' Same index-9 year parsing, so '1234' gives '1234-1235'.
                    strFY = strTranQuarter.Substring(9, 4) & "-" & Val(strTranQuarter.Substring(9, 4)) + 1
                    strQuarter = strTranQuarter.Substring(0, 2)
                    Dim strGetLastThreeCharText As String
                    strGetLastThreeCharText = Strings.Right(strTranQuarter, 3)
                    If strGetLastThreeCharText = "26Q" Then
                        strFormType = "26Q"
                    ElseIf strGetLastThreeCharText = "27Q" Then
                        strFormType = "27Q"
                    ElseIf strGetLastThreeCharText = "24Q" Then
                        strFormType = "24Q"
                    ElseIf strGetLastThreeCharText = "7EQ" Then
                        strFormType = "27EQ"
                    End If
                End If

                For i = 1 To msg.Attachments.Count

                    If msg.Attachments.Item(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.Attachments.Item(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        ' First ten characters of the first PDF or ZIP name, with the masked
                        ' middle turned into '%'.
                        strTAN = msg.Attachments.Item(i).FileName.ToString.Substring(0, 10)
                        strfilename = msg.Attachments.Item(i).FileName
                        If strTAN.Contains(" ") = True Then
                            strTAN = ""
                        Else
                            strTAN = Replace(strTAN.ToUpper(), "XXXX", "%")
                        End If
                        Exit For
                    End If

                Next
                If strFileType = "" Then
                    strFileType = "No Attachment"
                End If
            ElseIf strMailType = "Registration" Then
                strFileType = "No Attachment"
                ' Registration TAN taken from the ten characters after 'TAN - ' in the body.
                strTAN = If(dynObj.ToString.IndexOf("TAN -") <> -1, dynObj.ToString.Substring(dynObj.ToString.IndexOf("TAN -") + 6, 10), "")
                strfilename = ""
            Else
                strFileType = "No Attachment"
                strfilename = ""
                strTAN = ""
            End If
            curDate = msg.SentOn
            ' ReceiptDate text is built from SentOn in dd/MM/yyyy form.
            strBodyText = curDate.ToString("dd/MM/yyyy")
            If strTAN <> "" Then
                ' Same partial-TAN filter from the first four and last two characters.
                strgetassessee_file_no = "TAN Like '" & strTAN.Substring(0, 4) & "%' And TAN Like '%" & Strings.Right(strTAN, 2).ToString & "'"
            Else
                strgetassessee_file_no = ""
            End If
            blnAckValue = False
            If strgetassessee_file_no <> "" Then
                If dtAssessee.Select(strgetassessee_file_no).Length > 0 Then
                    strAssesseeName = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("Assessee_Name")
                    strTAN = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("TAN")
                    intAssesseeNo = Val(dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("AssesseeNo").ToString)
                    strFileNo = dtAssessee.Select(strgetassessee_file_no.ToString)(0).Item("File_No")
                Else
                    strAssesseeName = ""
                    ' Unmatched mails store the attachment file name, or an empty string, in TAN.
                    strTAN = strfilename
                    intAssesseeNo = 0
                    strFileNo = ""
                End If
            Else
                strAssesseeName = ""
                strTAN = strfilename
                intAssesseeNo = 0
                strFileNo = ""
            End If
            blnAckValue = False

            Dim strMailHashCode As String
            ' Hash of the CDO message object, used as the key only when no assessee was matched.
            strMailHashCode = msg.GetHashCode
            Dim daTDSMailRegister As New SqlClient.SqlDataAdapter
            Dim dsTDSMailRegister As New DataSet
            Dim dtTDSMailRegister As New DataTable
            'Checking the Data Exit or not
            If strAssesseeName <> "" Then
                ' Matched mails are deduplicated on TAN, date, mail type, FY, quarter and form
                ' type.
                strSql = "Select * From [TDS_TDSMailRegister]  Where TAN =@TAN And ReceiptDate =@ReceiptDate   And MailType =@MailType   And FY =@FY And Quarter=@Quarter And FormType=@FormType"

            Else
                strSql = "Select * From [TDS_TDSMailRegister]  Where HashCode =@HashCode"
            End If
            Dim cmdTDSMailRegister As New SqlClient.SqlCommand(strSql, cnTPTDS)
            cmdTDSMailRegister.Parameters.AddWithValue("@TAN", strTAN)
            cmdTDSMailRegister.Parameters.AddWithValue("@ReceiptDate", strBodyText)
            cmdTDSMailRegister.Parameters.AddWithValue("@MailType", strMailType)
            cmdTDSMailRegister.Parameters.AddWithValue("@FY", strFY)
            cmdTDSMailRegister.Parameters.AddWithValue("@Quarter", strQuarter)
            cmdTDSMailRegister.Parameters.AddWithValue("@FormType", strFormType)
            cmdTDSMailRegister.Parameters.AddWithValue("@HashCode", strMailHashCode)
            daTDSMailRegister = New SqlClient.SqlDataAdapter(cmdTDSMailRegister)
            daTDSMailRegister.Fill(dsTDSMailRegister, "TDSMailRegister")
            dtTDSMailRegister = dsTDSMailRegister.Tables("TDSMailRegister")
            ' Only a mail with no matching row is saved and inserted.
            If dtTDSMailRegister.Rows.Count = 0 Then
                blnAckValue = True
                Dim dtRow As DataRow
                dtRow = dtTDSMailRegister.NewRow

                strFileType = "" ' This for Condition 
                ' The save loop restarts from index 1, so the first PDF or ZIP attachment is the
                ' one written.
                For i = 1 To msg.Attachments.Count
                    Dim strAttachpath As String
                    'FileType and File Name
                    If msg.Attachments.Item(i).FileName.EndsWith(".pdf") Then
                        strFileType = "PDF"
                    ElseIf msg.Attachments.Item(i).FileName.EndsWith(".zip") Then
                        strFileType = "ZIP"
                    End If
                    If strFileType <> "" Then
                        strAttachmentSmtpPath = ""
                        'Saving the TDS Mail FileTo TDS_MailManager
                        If IO.Directory.Exists(strSharedFolderPath & "\TDSMailManager") = False Then
                            IO.Directory.CreateDirectory(strSharedFolderPath & "\TDSMailManager")
                        End If
                        ' Only the name part of the attachment file name is kept, so the file
                        ' lands directly in TDSMailManager.
                        strAttachmentSmtpPath = strSharedFolderPath & "\TDSMailManager\" & Path.GetFileName(msg.Attachments.Item(i).FileName)
                        'Saving All TDS Mail To This Folder With Out Overwrite 
                        If Dir(strAttachmentSmtpPath) <> "" Then
                            Exit For
                        Else
                            ' Save the attchments contents into the file
                            msg.Attachments.Item(i).SaveToFile(strAttachmentSmtpPath)

                        End If
                        Exit For
                    End If
                Next
                If strFileType = "" Then
                    strFileType = "No Attachment" ' Removing Condition If pdf and Zip Not Get File 
                End If
                ' Columns are filled only for non-empty values, leaving the rest DBNull.
                If intAssesseeNo > 0 Then
                    dtRow("AssesseeNo") = intAssesseeNo
                End If
                dtRow("ReceiptDate") = strBodyText
                If strAssesseeName <> "" Then
                    dtRow("Assessee_Name") = strAssesseeName
                End If
                If strTAN <> "" Then
                    dtRow("TAN") = strTAN
                End If
                If strMailType <> "" Then
                    dtRow("MailType") = strMailType
                End If
                dtRow("MailSubject") = strSubject
                dtRow("MailBody") = dynObj
                If strFY <> "" And strTAN <> "" Then
                    dtRow("FY") = strFY
                End If
                If strQuarter <> "" And strTAN <> "" Then
                    dtRow("Quarter") = strQuarter
                End If
                If strFormType <> "" And strTAN <> "" Then
                    dtRow("FormType") = strFormType
                End If
                dtRow("Attachment") = strFileType
                dtRow("FileName") = strfilename.ToString
                dtRow("HashCode") = strMailHashCode
                If strFileNo <> "" Then
                    dtRow("FileNo") = strFileNo
                End If
                If dtTDSMailRegister.Rows.Count = 0 Then
                    dtTDSMailRegister.Rows.Add(dtRow)
                End If
                Dim cmd As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(daTDSMailRegister)
                ' Inserts the new row through commands generated from the select above.
                cmd.DataAdapter.Update(dtTDSMailRegister)

            End If
        Else

        End If

Ex:
        Exit Sub
' Errors end this mail with no message box, so an unattended IMAP run is not interrupted by a
' dialog.
L0:

    End Sub


    ''' <summary>
    ''' Selecting a provider fills the host and port fields with that provider's preset and clears
    ''' user ID and password; a preset may leave the port empty, which must be filled in before a
    ''' check.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMailOn.SelectedIndexChanged
        Select Case cboMailOn.Text
            Case "Yahoo"
                txtPop3Host.Text = "pop.mail.yahoo.co.in"
                txtPort.Text = "110"
                txtUserID.Text = ""
                txtPassword.Text = ""

            Case "Gmail"
                txtPop3Host.Text = "pop.gmail.com"
                txtPort.Text = "995"
                txtUserID.Text = ""
                txtPassword.Text = ""
            Case "MSN"
                txtPop3Host.Text = "pop3.email.msn.com"
                txtPort.Text = ""
                txtUserID.Text = ""
                txtPassword.Text = ""
            Case "AOL"
                txtPop3Host.Text = "imap.aol.com"
                txtPort.Text = "143"
                txtUserID.Text = ""
                txtPassword.Text = ""
            Case "Rediff"
                txtPop3Host.Text = "pop.rediffmail.com"
                txtPort.Text = "110"
                txtUserID.Text = ""
                txtPassword.Text = ""
            Case "Netscape"
                txtPop3Host.Text = "pop.3.isp.netscape.com"
                txtPort.Text = "110"
                txtUserID.Text = ""
                txtPassword.Text = ""
            Case "Supanet"
                txtPop3Host.Text = "pop.supanet.com"
                txtPort.Text = "110"
                txtUserID.Text = ""
                txtPassword.Text = ""
            ' 'Other' clears all four fields for manual entry.
            Case "Other"
                txtPop3Host.Text = ""
                txtPort.Text = ""
                txtUserID.Text = ""
                txtPassword.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Outlook mode shows only the Outlook button and note; optPop3 does the reverse and shows the
    ''' server settings group.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOutlook.CheckedChanged
        If optOutlook.Checked = True Then
            btnCheckMail.Visible = True
            btnCheckPop3Mail.Visible = False
            grpPop3.Visible = False
            lblNote.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Server mode shows the server button and the settings group that the check routines read
    ''' from.
    ''' </summary>
    Private Sub optPop3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPop3.CheckedChanged
        If optPop3.Checked = True Then
            btnCheckMail.Visible = False
            btnCheckPop3Mail.Visible = True
            grpPop3.Visible = True
            lblNote.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs the IMAP check with SSL setting 1, using the server fields on the form; it ends the
    ''' application when finished.
    ''' </summary>
    Private Sub btnCheckPop3Mail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckPop3Mail.Click
        CheckMailIMAPSSL(1)


    End Sub

    ''' <summary>
    ''' Removes zero-byte PDF files from the TDSMailManager folder through the
    ''' Scripting.FileSystemObject COM object. The save steps do not overwrite an existing file
    ''' name, so an empty PDF would keep its attachment from being saved; deleting it lets the next
    ''' run write it again.
    ''' </summary>
    Private Sub DeleteZeroSizeFile()
        On Error GoTo L1
        Dim objfso As Object
        objfso = CreateObject("Scripting.FileSystemObject")
        Dim obj, fil As Object
        ' Dir with a wildcard returns the first matching name or an empty string, so the folder is
        ' opened only when it holds at least one PDF.
        If Dir(strSharedFolderPath & "\TDSMailManager\*.pdf") <> "" Then
            obj = objfso.GetFolder(strSharedFolderPath & "\TDSMailManager")
            ' Files are enumerated through the COM folder object; each one is checked by its full
            ' path built from the shared folder.
            For Each fil In obj.Files
                ' Both size zero and a case-insensitive 'pdf' ending are required; other empty
                ' files are kept.
                If FileLen(strSharedFolderPath & "\TDSMailManager\" & fil.Name) = 0 And Strings.LCase(Strings.Right(fil.Name, 3)) = "pdf" Then
                    objfso.DeleteFile(strSharedFolderPath & "\TDSMailManager\" & fil.Name)
                End If
            Next
        End If
ex:
        Exit Sub
' Any error ends the cleanup quietly so that the mail check still runs.
L1:
        Resume ex
    End Sub
End Class
