' Runs a PAN check for the selected quarter of this return, and also holds the button hover
' handlers and the PAN-flag filter. The verify handler collects distinct PANs from the year's
' transaction table and writes them to PANList.txt in a temp folder for this computer. It calls
' ProcessPANNew, then reads ValidPAN.txt and InValidPAN.txt back from that folder. Valid PANs are
' inserted or updated in TDS_DeducteeDetails under form 27EQ. Invalid ones are passed as a
' caret-separated string to UpdatePANFlag, which sets PANFlag to Y or N before LoadAllTransaction
' reloads the grid.
Imports System.IO

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click

        ' Any runtime error jumps to L1, which closes file number 3 and any open reader, shows the
        ' message and resumes at L0 so the wait cursor is always reset.
        On Error GoTo L1

        ' An expired demo leaves before the cursor is changed, so there is nothing to restore on
        ' this path.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Tax Software, Springfield. 555-0100, 555-0101", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim dr As SqlClient.SqlDataReader
        Dim drMysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim PAN As String
        Dim strDeducteeName As String
        Dim strTableName As String
        Dim blnAlreadyVerified As Boolean

        Dim strReply As String = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf &
                                 "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf &
                                 "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf &
                                 "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf &
                                 "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf &
                                 "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf &
                                 "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf &
                                 "Do you want to continue?"

        ' Everything below runs only on Yes; No falls through to L0, which just resets the cursor.
        If (MsgBox(strReply, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then

            ' The folder name is the computer name plus "-1" under the start-up path, so each
            ' machine has its own request and response files.
            If Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If

            Dim strPAN As String
            Dim strDeducteeToMatch As String
            Dim strQuery As String
            Dim f1 As Object
            Dim PANList As Object
            Dim dsPAN As Object
            Dim strRecord As String
            Dim strInvalidPANList As String
            Dim strDeducteeDetailsTableName As String

            ' SQL Server needs bracket quoting and MySQL needs backticks; there is one transaction
            ' table per financial year, named from lblFY.
            If blnIsMySql = False Then
                strTableName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
            Else
                strTableName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
            End If
            CheckTDSNonSalaryTCSTransactionTable("")
            ' An Original return checks every row of the quarter, while any other return type only
            ' checks rows whose UpdationMode is Add, PanUpdate or Update. Both skip the
            ' placeholder and blank PANs, and any PAN already marked PANVerified=1 in the 27EQ
            ' deductee master, so a repeat run only sends PANs not yet verified.
            If (cboReturnType.Text = "Original") Then
                strQuery = "Select Distinct PAN,DeducteeName From " & strTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27EQ' And PANVerified=1) order by PAN "
            Else
                strQuery = "Select Distinct PAN,DeducteeName From " & strTableName & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27EQ' And PANVerified=1) order by PAN "
            End If

            ' This FileSystemObject is late-bound and is used only to read the two response files
            ' back.
            f1 = CreateObject("Scripting.FileSystemObject")

            ' Every file in the folder is deleted first, so ValidPAN.txt or InValidPAN.txt left
            ' from an earlier run cannot be read as this run's response.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(foundFile)
            Next

            ' strInvalidPANList collects each rejected PAN with a leading caret, e.g. two failures
            ' give "^X^Y". strDeducteeToMatch holds the last PAN written to the file.
            strInvalidPANList = ""
            strDeducteeToMatch = ""
            CheckDatabaseConnection()

            If blnIsMySql = False Then
                dr = GetReader(strQuery)

                ' File number 3 stays open through the loop; the error path also closes it.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

                Do While dr.Read = True
                    PAN = Trim(IIf(IsDBNull(dr("PAN")) = True, "", dr("PAN")))
                    strDeducteeName = Trim(IIf(IsDBNull(dr("DeducteeName")) = True, "", dr("DeducteeName")))
                    lblStatus.Text = "TDS : Collecting PAN Record :" & PAN
                    Application.DoEvents()
                    ' DISTINCT is over PAN and name together, so one PAN with two spellings of the
                    ' name comes back as two rows. Because the rows are ordered by PAN, comparing
                    ' with the previous PAN writes each PAN only once, with the first name seen.
                    If (PAN <> strDeducteeToMatch) Then
                        strDeducteeToMatch = PAN
                        blnAlreadyVerified = False
                        ' PANs that fail CheckPan are not sent; they go straight into the invalid
                        ' list. Each line sent is the PAN, a dash and the name.
                        If CheckPan(PAN) = True Then
                            PrintLine(3, PAN & "-" & strDeducteeName)
                        Else
                            strInvalidPANList = strInvalidPANList & "^" & PAN
                        End If
                    End If

                Loop
                dr.Close()
            Else
                ' The MySQL branch repeats the SQL Server loop step for step, with a MySQL reader.
                drMysql = GetReaderMysql(strQuery)

                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

                Do While drMysql.Read = True
                    PAN = Trim(IIf(IsDBNull(drMysql("PAN")) = True, "", drMysql("PAN")))
                    strDeducteeName = Trim(IIf(IsDBNull(drMysql("DeducteeName")) = True, "", drMysql("DeducteeName")))
                    lblStatus.Text = "TDS : Collecting PAN Record :" & PAN
                    Application.DoEvents()
                    If (PAN <> strDeducteeToMatch) Then
                        strDeducteeToMatch = PAN
                        blnAlreadyVerified = False
                        If CheckPan(PAN) = True Then
                            PrintLine(3, PAN & "-" & strDeducteeName)
                        Else
                            strInvalidPANList = strInvalidPANList & "^" & PAN
                        End If
                    End If
                Loop
                drMysql.Close()
            End If


            ' The request file is closed before ProcessPANNew runs, so all of its lines are
            ' written out first.
            FileClose(3)

            lblStatus.Text = "PAN File submitted : Waiting Response..."

            ' A False result only changes the status text; no master rows or PAN flags are
            ' touched.
            If (ProcessPANNew(False)) Then

                lblStatus.Text = "PAN File : Response Received"
                strPAN = ""

                ' Dir returns an empty string when nothing matches, and VB treats that as equal to
                ' Nothing, so this test means the response file exists.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> Nothing Then
                    Dim dtDeducteeDetails As New DataTable
                    strDeducteeDetailsTableName = "TDS_DeducteeDetails"
                    ' ID is selected so that UpdateDataSet, given this same query, can write both
                    ' new and changed rows back.
                    strQuery = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From " & strDeducteeDetailsTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='27EQ' "

                    CheckDatabaseConnection()
                    dtDeducteeDetails = GetTable(strQuery)

                    Dim drPAN As DataRow
                    PANList = f1.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)
                    Do While Not PANList.AtEndOfStream
                        strRecord = PANList.ReadLine
                        strPAN = strRecord
                        If (strPAN <> "") Then
                            ' Each response line is read as the PAN in characters 1 to 10 and the
                            ' name from character 12. A line of a 10-character PAN, a dash and the
                            ' name splits cleanly this way.
                            strDeducteeName = Mid(strPAN, 12)

                            ' An existing master row for the PAN is updated in place; otherwise a
                            ' new row is made. If the master holds the PAN twice, only the first
                            ' match is changed.
                            If (dtDeducteeDetails.Select("PAN = '" & Strings.Left(strPAN, 10) & "'").Length = 0) Then
                                drPAN = dtDeducteeDetails.NewRow()
                            Else
                                drPAN = dtDeducteeDetails.Select("PAN = '" & Strings.Left(strPAN, 10) & "'")(0)
                            End If

                            lblStatus.Text = "Updating Master for verified PAN :" & Strings.Left(strPAN, 10)
                            drPAN("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drPAN("PAN") = Strings.Left(strPAN, 10)
                            drPAN("DeducteeName") = strDeducteeName
                            drPAN("PANVerified") = 1
                            drPAN("FormNo") = "27EQ"
                            ' A new row is not yet in the table, so this second lookup still finds
                            ' nothing and the row is added once. If the same PAN appears again
                            ' later in the file, it finds that row and updates it instead.
                            If (dtDeducteeDetails.Select("PAN = '" & Strings.Left(strPAN, 10) & "'").Length = 0) Then
                                dtDeducteeDetails.Rows.Add(drPAN)
                            End If

                        End If
                    Loop
                    PANList.Close()
                    ' All inserts and updates go to the database in one call after the loop.
                    ' strQuery must still hold the deductee-master select at this point.
                    UpdateDataSet(strQuery, dtDeducteeDetails)
                End If

                ' Lines from InValidPAN.txt are appended with no separator added. They split into
                ' separate PANs in UpdatePANFlag only if each line already carries its own caret.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> Nothing Then
                    dsPAN = f1.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)
                    Do While Not dsPAN.AtEndOfStream
                        strInvalidPANList = strInvalidPANList + dsPAN.ReadLine
                        Application.DoEvents()
                    Loop
                    dsPAN.Close()
                End If

                lblStatus.Text = ""

                ' Flags and the grid change only when at least one PAN failed. With an empty list,
                ' PANFlag is left as it was and only the success message shows.
                If strInvalidPANList <> "" Then
                    UpdatePANFlag(strInvalidPANList)
                    LoadAllTransaction(False)
                End If
                If strInvalidPANList = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If

                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If

        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        FileClose(3)
        If dr IsNot Nothing Then dr.Close()
        If drMysql IsNot Nothing Then drMysql.Close()
        MsgBox("frmNonSalaryTCS - btnVerifyPAN_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Marks PANFlag Y or N for the quarter's rows, using the same return-type and placeholder
    ''' filters as the collection query. The caret list becomes an SQL IN list: "^X^Y" becomes
    ''' ('','X','Y') after each caret is replaced with "','" and the whole is wrapped in quotes. The
    ''' leading empty entry matches nothing, because blank PANs are already excluded. SqlText runs
    ''' before the replace, so only the PAN text itself is passed through it.
    ''' </summary>
    Private Sub UpdatePANFlag(strInvalidPANList As String)

        On Error GoTo L1

        Dim strSQLQuery As String
        Dim strTableName As String

        If blnIsMySql = False Then
            strTableName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & " ]"
        Else
            strTableName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
        End If
        CheckTDSNonSalaryTCSTransactionTable("")
        If (cboReturnType.Text = "Original") Then
            ' The Y pass covers every row whose PAN is not in the list, including PANs left out of
            ' this run because they were already verified in the master.
            strSQLQuery = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( '" & SqlText(strInvalidPANList).Replace("^", "','") & "') " & " "
        Else
            strSQLQuery = "Update " & strTableName & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN('" & SqlText(strInvalidPANList).Replace("^", "','") & "') " & " "
        End If
        CheckDatabaseConnection()
        RunSql(strSQLQuery)

        If (cboReturnType.Text = "Original") Then
            ' The N pass runs second, over the same rows, so each filtered row ends with one flag:
            ' N if its PAN is in the invalid list, otherwise Y.
            strSQLQuery = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN( '" & SqlText(strInvalidPANList).Replace("^", "','") & "') " & " "
        Else
            strSQLQuery = "Update " & strTableName & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & SqlText(cboQuarter.Text) & "' And ReturnType = '" & SqlText(cboReturnType.Text) & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN('" & SqlText(strInvalidPANList).Replace("^", "','") & "') " & " "
        End If
        RunSql(strSQLQuery)

L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTCS - UpdatePANFlag :" & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' Each button has a hover and leave pair. On hover its background becomes
    ''' frmAssesseeIndex.btnImage.Image, and on leave it becomes that control's BackgroundImage, so
    ''' these buttons share the look set on that form.
    ''' </summary>
    Private Sub btnCancel_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancel_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.MouseLeave
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCancelDeductor_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelDeductor.MouseHover
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductor_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelDeductor.MouseLeave
        btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDownloadChallan_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownloadChallan.MouseHover
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDownloadChallan_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownloadChallan.MouseLeave
        btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The F1 to F12 buttons use the same pair. A button given only the hover handler would keep
    ''' the hover image after the mouse leaves.
    ''' </summary>
    Private Sub btnF1_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF1.MouseHover
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF1_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF1.MouseLeave
        btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF10_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF10.MouseHover
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF10_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF10.MouseLeave
        btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF11_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF11.MouseHover
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF11_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF11.MouseLeave
        btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF12_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF12.MouseHover
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF12_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF12.MouseLeave
        btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF2_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF2.MouseHover
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF2_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF2.MouseLeave
        btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF3_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF3.MouseHover
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF3_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF3.MouseLeave
        btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF4_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF4.MouseHover
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF4_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF4.MouseLeave
        btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF5_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF5.MouseHover
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF5_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF5.MouseLeave
        btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF6_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF6.MouseHover
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF6_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF6.MouseLeave
        btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF7_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF7.MouseHover
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF7_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF7.MouseLeave
        btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF8_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF8.MouseHover
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF8_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF8.MouseLeave
        btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnF9_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnF9.MouseHover
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnF9_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnF9.MouseLeave
        btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnImportTextFile_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTextFile.MouseHover
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTextFile_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnImportTextFile.MouseLeave
        btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOk_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.MouseHover
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOk_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.MouseLeave
        btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOkDeductor_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnOkDeductor.MouseHover
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnOkDeductor_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnOkDeductor.MouseLeave
        btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' The challan-verify button follows the same hover and leave pattern as the other buttons.
    ''' </summary>
    Private Sub btnVerifyChallan_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles btnVerifyChallan.MouseHover
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnVerifyChallan_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles btnVerifyChallan.MouseLeave
        btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Reloads the grid when the PAN-flag filter changes, telling LoadAllTransaction whether the
    ''' period boxes hold a custom range. Nothing happens while blnFormLoad is set, which callers
    ''' set through blnDirectLoad during setup.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboPANFlag.SelectedIndexChanged

        If blnFormLoad = True Then Exit Sub

        Dim blnDateRange As Boolean

        ' Index 0 is the whole year and 1 to 4 are the quarters. blnDateRange is False only when
        ' both period boxes equal that entry's standard bounds. An index outside 0 to 4 leaves it
        ' False, which gives a load without a date range.
        Select Case cboQuarter.SelectedIndex
            Case 0
                ' The first four characters of lblFY are the start year and the last four are the
                ' end year. The whole year runs from 01/04 of the start year to 31/03 of the end
                ' year.
                If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                    blnDateRange = False
                Else
                    blnDateRange = True
                End If
            Case 1
                ' The first three quarters use the start year for both bounds.
                If (mskPeriodFrom.Text = "01/04/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Strings.Left(lblFY.Text, 4)) Then
                    blnDateRange = False
                Else
                    blnDateRange = True
                End If
            Case 2
                If (mskPeriodFrom.Text = "01/07/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Strings.Left(lblFY.Text, 4)) Then
                    blnDateRange = False
                Else
                    blnDateRange = True
                End If
            Case 3
                If (mskPeriodFrom.Text = "01/10/" & Strings.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Strings.Left(lblFY.Text, 4)) Then
                    blnDateRange = False
                Else
                    blnDateRange = True
                End If
            Case 4
                ' Only the last quarter, 01/01 to 31/03, uses the end year for both bounds.
                If (mskPeriodFrom.Text = "01/01/" & Strings.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Strings.Right(lblFY.Text, 4)) Then
                    blnDateRange = False
                Else
                    blnDateRange = True
                End If
        End Select

        ' blnDateRange True makes LoadAllTransaction apply the typed period; False loads the
        ' quarter as a whole.
        LoadAllTransaction(blnDateRange)

    End Sub

End Class
