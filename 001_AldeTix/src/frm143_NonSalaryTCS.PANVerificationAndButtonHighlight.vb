' Verifies the PANs used in this form's TCS transactions for the selected quarter, writes the
' results back to the database, and sets button hover images and the PAN-flag reload. The menu
' handler writes candidate PANs to PANList.txt in a per-machine temp folder and calls
' ProcessPANNew. It then reads ValidPAN.txt and InValidPAN.txt from the same folder. Valid entries
' are inserted or updated in TDS_DeducteeDetails as verified. The caret-joined list of rejected
' PANs goes to UpdatePANFlag, which marks the transaction rows before LoadAllTransaction reloads
' them. SqlTextValue escapes text for whichever backend blnIsMySql selects.
Imports System.IO

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Entry point for the whole verification run. It works in this order: collect PANs, submit
    ''' them, import the valid ones, then flag the invalid ones. On any failure the error handler
    ''' closes file number 3 and both readers, shows the message, and returns through ExitHandler so
    ''' the cursor is reset.
    ''' </summary>
    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        On Error GoTo ErrorHandler

        ' An expired demo licence stops the run before the prompt, the temp folder or the database
        ' is touched.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Tax Solutions, Springfield. 555-0100, 555-0199", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The wait cursor is reset at ExitHandler on every path, including No at the prompt and
        ' errors.
        Me.Cursor = Cursors.WaitCursor

        Dim strOLD As String
        Dim dr As SqlClient.SqlDataReader = Nothing
        Dim myReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        ' The prompt only describes the steps; declining skips straight to ExitHandler.
        strOLD = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf

        strOLD = strOLD & "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf

        strOLD = strOLD & "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf

        strOLD = strOLD & "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf

        strOLD = strOLD & "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf

        strOLD = strOLD & "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf

        strOLD = strOLD & "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf

        strOLD = strOLD & "Do you want to continue?"

        If MsgBox(strOLD, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The folder name combines the machine name with a "-1" suffix. The same path is
            ' rebuilt for every file below, so a change here must be repeated at each occurrence.
            If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If

            Dim strSQL As String

            Dim strPAN, strVERIFIEDPAN As String
            Dim objFSO As Object

            Dim strPANName As String

            Dim strTableName As String

            Dim blnFlag As Boolean

            ' SQL Server needs square brackets and MySQL needs backticks around the table name.
            ' The name is suffixed with strTaxYear, giving one transaction table per tax year.
            If blnIsMySql = False Then
                strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
            Else
                strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
            End If


            ' Runs before any query on the transaction table, with an empty argument.
            CheckTDSNonSalaryTCSTransactionTable("")

            ' Both queries skip the placeholder PAN values and the empty string. They also skip
            ' PANs already marked PANVerified=1 for this assessee under FormNo '27EQ'.
            ' Non-Original returns add a filter that keeps only rows whose UpdationMode is Add,
            ' PanUpdate or Update.
            If cboReturnType.Text = "Original" Then
                strSQL = "Select Distinct PAN,DeducteeName From " & strTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "' " & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Str(lblAssesseeNo.Text) & " And FormNo='27EQ' And PANVerified=1) order by PAN "
            Else
                strSQL = "Select Distinct PAN,DeducteeName From " & strTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "'" & " And UpdationMode IN ('Add','PanUpdate','Update')" & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Str(lblAssesseeNo.Text) & " And FormNo='27EQ' And PANVerified=1) order by PAN "
            End If

            ' This late-bound object is used later only to read the two response files line by
            ' line.
            objFSO = CreateObject("Scripting.FileSystemObject")

            ' Every file in the folder is deleted first. Otherwise a ValidPAN.txt or
            ' InValidPAN.txt left from an earlier run would pass the Dir checks below and be
            ' imported again.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(foundFile)
            Next


            ' strOLD is reused from here on to collect rejected PANs, each prefixed with a caret.
            ' For example, failures X and Y give "^X^Y".
            strOLD = ""

            ' strPAN holds the previous row's PAN. DISTINCT works on the PAN and name pair, so one
            ' PAN with two names returns two rows. Because the query sorts by PAN, those rows are
            ' adjacent, and the comparison below keeps only the first.
            strPAN = ""

            DataGateway.CheckDatabaseConnection()

            If blnIsMySql = False Then
                dr = GetReader(strSQL)

                ' OpenMode.Output truncates the file. Each line written is the PAN, a hyphen, then
                ' the deductee name.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

                Do While dr.Read
                    strVERIFIEDPAN = Trim(IIf(IsDBNull(dr("PAN")), "", dr("PAN")))
                    strPANName = Trim(IIf(IsDBNull(dr("DeducteeName")), "", dr("DeducteeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strVERIFIEDPAN
                    ' DoEvents lets the status label repaint during long reads. It also lets other
                    ' UI events run mid-loop.
                    Application.DoEvents()

                    If strVERIFIEDPAN <> strPAN Then
                        strPAN = strVERIFIEDPAN

                        blnFlag = False

                        ' PANs that fail the local CheckPan test are never sent. They go straight
                        ' into the rejected list.
                        If CheckPan(strVERIFIEDPAN) = True Then
                            PrintLine(3, strVERIFIEDPAN & "-" & strPANName)
                        Else
                            strOLD = strOLD & "^" & strVERIFIEDPAN
                        End If

                    End If
                Loop

                dr.Close()
            Else
                ' The MySQL branch repeats the SQL Server loop line for line; only the reader type
                ' differs.
                myReader = GetReaderMysql(strSQL)

                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

                Do While myReader.Read
                    strVERIFIEDPAN = Trim(IIf(IsDBNull(myReader("PAN")), "", myReader("PAN")))
                    strPANName = Trim(IIf(IsDBNull(myReader("DeducteeName")), "", myReader("DeducteeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strVERIFIEDPAN
                    Application.DoEvents()

                    If strVERIFIEDPAN <> strPAN Then
                        strPAN = strVERIFIEDPAN

                        blnFlag = False

                        If CheckPan(strVERIFIEDPAN) = True Then
                            PrintLine(3, strVERIFIEDPAN & "-" & strPANName)
                        Else
                            strOLD = strOLD & "^" & strVERIFIEDPAN
                        End If

                    End If
                Loop

                myReader.Close()
            End If


            ' The file is closed before ProcessPANNew runs, so the PAN list is complete when it is
            ' submitted.
            FileClose(3)

            lblStatus.Text = "PAN File submitted : Waiting Response..."

            ' ProcessPANNew(False) must return True before any response file is read. On False,
            ' neither the master nor the flags are changed.
            If ProcessPANNew(False) = True Then

                lblStatus.Text = "PAN File : Response Received"


                strVERIFIEDPAN = ""

                Dim ds As Object

                ' Dir returns an empty string when the file is absent, so the import runs only if
                ' a valid-PAN response was produced.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    Dim strPANON As String
                    Dim dt As New DataTable
                    Dim dw As DataRow
                    Dim dsValid As Object


                    ' Loads every '27EQ' deductee row for the assessee, not just this quarter's.
                    ' This lets existing master rows be matched by PAN and updated instead of
                    ' duplicated.
                    strSQL = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & Str(lblAssesseeNo.Text) & " And FormNo='27EQ' "

                    DataGateway.CheckDatabaseConnection()

                    dt = GetTable(strSQL)

                    dsValid = objFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)

                    ' The code expects each line to be a 10-character PAN, one separator
                    ' character, then the name. Left(…,10) takes the PAN and Mid(…,12) takes the
                    ' name from the twelfth character on.
                    Do While Not dsValid.AtEndOfStream
                        strPANON = dsValid.ReadLine
                        strVERIFIEDPAN = strPANON

                        If strVERIFIEDPAN <> "" Then

                            strPANName = Mid(strVERIFIEDPAN, 12)

                            ' A matching master row is edited in place. Otherwise a detached new
                            ' row is created.
                            If dt.Select("PAN = '" & Strings.Left(strVERIFIEDPAN, 10) & "'").Length = 0 Then
                                dw = dt.NewRow
                            Else
                                dw = dt.Select("PAN = '" & Strings.Left(strVERIFIEDPAN, 10) & "'")(0)
                            End If

                            lblStatus.Text = "Updating Master for verified PAN :" & Strings.Left(strVERIFIEDPAN, 10)

                            ' On an existing row, these assignments overwrite its stored name with
                            ' the name from the response and set PANVerified to 1.
                            dw("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dw("PAN") = Strings.Left(strVERIFIEDPAN, 10)
                            dw("DeducteeName") = strPANName
                            dw("PANVerified") = 1
                            dw("FormNo") = "27EQ"

                            ' A new row is still detached at this point, so the repeated Select
                            ' finds nothing and the row is added. A row that was matched already
                            ' belongs to the table and is not added again.
                            If dt.Select("PAN = '" & Strings.Left(strVERIFIEDPAN, 10) & "'").Length = 0 Then
                                dt.Rows.Add(dw)
                            End If
                        End If

                    Loop

                    dsValid.Close()

                    ' The changes are written back with the same select statement used to load the
                    ' table. ID is never set here, for new or existing rows.
                    UpdateDataSet(strSQL, dt)

                End If


                ' Each line is appended to strOLD exactly as read, with no separator added. The
                ' split in UpdatePANFlag therefore depends on any carets the lines already
                ' contain.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> "" Then

                    ds = objFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)

                    Do While Not ds.AtEndOfStream
                        strOLD = strOLD & ds.ReadLine

                        Application.DoEvents()

                    Loop

                    ds.Close()
                End If

                lblStatus.Text = ""

                ' When nothing was rejected, no flags are updated and the grid is not reloaded.
                If strOLD <> "" Then
                    UpdatePANFlag(strOLD)
                    LoadAllTransaction(False)
                End If

                ' An empty strOLD means no PAN failed CheckPan and the invalid-response file added
                ' nothing.
                If strOLD = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If

                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If
        End If

ExitHandler:

        Me.Cursor = Cursors.Default

        Exit Sub

ErrorHandler:

        ' File number 3 is closed even if the error happened before it was opened. Either reader
        ' is closed if it was assigned.
        FileClose(3)
        If dr IsNot Nothing Then dr.Close()
        If myReader IsNot Nothing Then myReader.Close()

        MsgBox("frm143_NonSalaryTCS - btnVerifyPAN_Click :" & vbCrLf & Err.Description)

        Resume ExitHandler

    End Sub


    ''' <summary>
    ''' Runs two updates over the same quarter and return-type rows that the verification query
    ''' selected. The first sets PANFlag 'Y' on PANs outside the list, and the second sets 'N' on
    ''' PANs inside it. For a list of "^X^Y", escaping and replacing each caret with "','" inside
    ''' the quotes gives IN ('','X','Y'). The empty entry from the leading caret matches nothing
    ''' extra, because empty PANs are already excluded.
    ''' </summary>
    Private Sub UpdatePANFlag(ByVal strInvalidPANList As String)

        On Error GoTo ErrorHandler

        Dim strSQL, strTableName As String

        If blnIsMySql = False Then
            strTableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & " ]"
        Else
            strTableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        End If

        ' As in the caller, the transaction table is checked before it is updated.
        CheckTDSNonSalaryTCSTransactionTable("")

        If cboReturnType.Text = "Original" Then
            ' For non-Original returns, only rows whose UpdationMode is Add, PanUpdate or Update
            ' are flagged, matching the selection made during verification.
            strSQL = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "' " & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( '" & SqlTextValue(strInvalidPANList).Replace("^", "','") & "') " & " "
        Else
            strSQL = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "'" & " And UpdationMode IN ('Add','PanUpdate','Update')" & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN('" & SqlTextValue(strInvalidPANList).Replace("^", "','") & "') " & " "
        End If


        DataGateway.CheckDatabaseConnection()
        ' Both updates go through RunSql after one connection check; no transaction groups them.
        RunSql(strSQL)


        ' The 'N' update uses the same filters with IN instead of NOT IN, so each selected row
        ' gets exactly one of the two flags.
        If cboReturnType.Text = "Original" Then
            strSQL = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "' " & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN( '" & SqlTextValue(strInvalidPANList).Replace("^", "','") & "') " & " "
        Else
            strSQL = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlTextValue(cboQuarter.Text) & "' And ReturnType = '" & SqlTextValue(cboReturnType.Text) & "'" & " And UpdationMode IN ('Add','PanUpdate','Update')" & " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN('" & SqlTextValue(strInvalidPANList).Replace("^", "','") & "') " & " "
        End If

        RunSql(strSQL)

ExitHandler:
        Exit Sub

ErrorHandler:
        MsgBox("frm143_NonSalaryTCS - UpdatePANFlag :" & vbCrLf & Err.Description)
        Resume ExitHandler

    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing. MySQL also treats backslash as an escape character, so
    ''' it is doubled there first. Single quotes are then doubled for both backends: O'Brien becomes
    ''' O''Brien, and on MySQL a\b becomes a\\b.
    ''' </summary>
    Private Function SqlTextValue(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""

        If blnIsMySql = True Then
            strValue = strValue.Replace("\", "\\")
        End If

        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Each hover handler below shows frmAssesseeIndex.btnImage's Image as the button background,
    ''' and each leave handler restores its BackgroundImage. Every button therefore shares those two
    ''' images through that form's instance.
    ''' </summary>
    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCancelDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDownloadChallan_MouseHover(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDownloadChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF1_MouseHover(sender As Object, e As EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(sender As Object, e As EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF10_MouseHover(sender As Object, e As EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(sender As Object, e As EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF11_MouseHover(sender As Object, e As EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(sender As Object, e As EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF12_MouseHover(sender As Object, e As EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(sender As Object, e As EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(sender As Object, e As EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(sender As Object, e As EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(sender As Object, e As EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(sender As Object, e As EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF4_MouseHover(sender As Object, e As EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(sender As Object, e As EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(sender As Object, e As EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As Object, e As EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As Object, e As EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As Object, e As EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As Object, e As EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As Object, e As EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As Object, e As EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As Object, e As EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(sender As Object, e As EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(sender As Object, e As EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOk_MouseHover(sender As Object, e As EventArgs) Handles btnOk.MouseHover
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOk_MouseLeave(sender As Object, e As EventArgs) Handles btnOk.MouseLeave
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOkDeductor_MouseHover(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOkDeductor_MouseLeave(sender As Object, e As EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnVerifyChallan_MouseHover(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(sender As Object, e As EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Reloads the transactions when the PAN-flag filter changes; the filter value itself is not
    ''' read here. Nothing happens while blnFormLoad is True.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPANFlag.SelectedIndexChanged
        Dim blnActual As Boolean

        If blnFormLoad = True Then Exit Sub

        ' blnActual becomes True only when the entered period differs from the default range for
        ' the selected index. Index 0 is the whole year, from 01/04 of the first year to 31/03 of
        ' the second. Indexes 1 to 4 are the quarters. The years come from the first and last four
        ' characters of lblFY. If those are 2023 and 2024, index 1 compares against 01/04/2023 to
        ' 30/06/2023. Any other index leaves blnActual False.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnActual = False
                Else
                    blnActual = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4) Then
                    blnActual = False
                Else
                    blnActual = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4) Then
                    blnActual = False
                Else
                    blnActual = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4) Then
                    blnActual = False
                Else
                    blnActual = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4) Then
                    blnActual = False
                Else
                    blnActual = True
                End If
        End Select

        LoadAllTransaction(blnActual)
    End Sub
End Class
