' Verifies deductee PANs for the selected quarter of the non-salary TDS form and records the
' results in the database. The verify handler collects distinct unverified PANs into PANList.txt
' in a per-computer temp folder, calls ProcessPANNew, then reads ValidPAN.txt and InValidPAN.txt
' back from that folder. Valid PANs are upserted into TDS_DeducteeDetails for form 26Q. Invalid
' PANs are joined with "^" and passed to UpdatePANFlag, which sets PANFlag on the transaction
' rows. The remaining handlers swap button images on hover, and reload transactions when the PAN
' flag filter changes, telling LoadAllTransaction whether the period dates differ from the
' standard bounds for the selected quarter.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports System.IO.Compression
Imports System.Convert
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Column
Imports FarPoint.Win.Spread.CellType


Imports OpenQA.Selenium.PhantomJS
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Firefox
Imports OpenQA.Selenium.Support.Extensions
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.IE

Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf

Imports System.ServiceModel
Imports System.Web
Imports System.Web.Services

Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates

Imports Microsoft.mshtml
Imports System.Net.Security
Imports HtmlAgilityPack


Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for quarter-wide PAN verification. It runs in a fixed order: clear the temp
    ''' folder, write PANList.txt, close it, call ProcessPANNew, then consume its result files.
    ''' Every exit path, including No at the prompt and any error, passes through the found label so
    ''' the cursor is restored.
    ''' </summary>
    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click
        ' Both readers are declared before On Error so the error handler can close whichever one
        ' is still open.
        Dim rsTransaction As SqlClient.SqlDataReader = Nothing
        Dim mySqlReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        On Error GoTo err_Renamed

        ' A demo licence that has expired stops the action before any file or database work is
        ' done.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Sample Soft Co., Springfield. 01234-567890, 09876543210", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim strMessage As String = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf
        strMessage = strMessage & "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf
        strMessage = strMessage & "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf
        strMessage = strMessage & "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf
        strMessage = strMessage & "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf
        strMessage = strMessage & "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf
        strMessage = strMessage & "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf
        strMessage = strMessage & "Do you want to continue?"

        ' Answering No skips all the work and falls through to found, which only resets the
        ' cursor.
        If MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The folder name includes the computer name plus "-1". All three text files used
            ' below live in this one folder.
            If Not System.IO.Directory.Exists(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1") Then
                System.IO.Directory.CreateDirectory(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
            End If
            ' These are late-bound objects. ObjFSO is a Scripting.FileSystemObject, and ts and ds
            ' become its text streams for the two result files.
            Dim ObjFSO, ts, ds As Object
            Dim strTransaction, strInclude As String
            Dim strPAN, strDeducteeName, strPreviousPAN As String

            Dim blnConsolidated As Boolean

            ' The transaction table is split per financial year and named from lblFY. SQL Server
            ' uses bracket quoting and MySQL uses backtick quoting.
            If blnIsMySql = False Then
                strTransaction = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strTransaction = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
            End If

            ' Called before the year table is queried, so the table this query names is handled
            ' first.
            CheckTDSNonSalaryTDSTransactionTable("")

            ' Placeholder PAN values and empty PANs are never sent, and neither are PANs already
            ' marked PANVerified=1 for 26Q in the deductee master. A revised return also limits
            ' rows to the Add, PanUpdate and Update updation modes. DISTINCT covers the PAN and
            ' name together, so one PAN with two spellings of a name returns two rows. ORDER BY
            ' PAN makes those rows adjacent.
            If cboReturnType.Text = "Original" Then
                strTransaction = "Select Distinct PAN,DeducteeName From " & strTransaction & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' And PANVerified=1) order by PAN "
            Else
                strTransaction = "Select Distinct PAN,DeducteeName From " & strTransaction & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' And PANVerified=1) order by PAN "
            End If

            ObjFSO = CreateObject("Scripting.FileSystemObject")

            ' Old files are deleted so a ValidPAN.txt or InValidPAN.txt left by an earlier run
            ' cannot be read as this run's response.
            For Each FileName As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1")
                My.Computer.FileSystem.DeleteFile(FileName)
            Next

            ' Collects invalid PANs as "^PAN" segments. For example, "^ABCDE1234F^PQRSX9876Z" is
            ' the format UpdatePANFlag splits.
            strInclude = ""

            ' Because rows arrive sorted by PAN, only the first row of each PAN is kept. Rows
            ' ("ABCDE1234F","RAM") and ("ABCDE1234F","RAMA") write only "ABCDE1234F-RAM".
            strPreviousPAN = ""

            DataGateway.CheckDatabaseConnection()

            If blnIsMySql = False Then
                rsTransaction = Connect.GetReader(strTransaction)
                ' File number 3 is opened in Output mode, so any existing PANList.txt is
                ' truncated. It is closed after the loop, or in the error handler.
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "PANList.txt", OpenMode.Output)
                While rsTransaction.Read
                    ' A NULL column becomes an empty string before Trim, so string comparison
                    ' never sees DBNull.
                    strPAN = Trim(IIf(IsDBNull(rsTransaction("PAN")) = True, "", rsTransaction("PAN")))
                    strDeducteeName = Trim(IIf(IsDBNull(rsTransaction("DeducteeName")) = True, "", rsTransaction("DeducteeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN

                    ' Lets the status label repaint during a long read on the UI thread.
                    System.Windows.Forms.Application.DoEvents()

                    If strPAN <> strPreviousPAN Then
                        strPreviousPAN = strPAN
                        blnConsolidated = False

                        ' Only PANs that CheckPan accepts go into the request file, as "PAN-Name"
                        ' lines. Rejected PANs go straight into the invalid list without being
                        ' sent.
                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strDeducteeName)
                        Else
                            strInclude = strInclude & "^" & strPAN
                        End If
                    End If
                End While
                rsTransaction.Close()
            Else
                ' The MySQL branch mirrors the SQL Server loop line for line. Keep both in step
                ' when editing either one.
                mySqlReader = Connect.GetReaderMysql(strTransaction)
                FileOpen(3, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "PANList.txt", OpenMode.Output)
                While mySqlReader.Read
                    strPAN = Trim(IIf(IsDBNull(mySqlReader("PAN")) = True, "", mySqlReader("PAN")))
                    strDeducteeName = Trim(IIf(IsDBNull(mySqlReader("DeducteeName")) = True, "", mySqlReader("DeducteeName")))

                    lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN

                    System.Windows.Forms.Application.DoEvents()

                    If strPAN <> strPreviousPAN Then
                        strPreviousPAN = strPAN
                        blnConsolidated = False

                        If CheckPan(strPAN) = True Then
                            PrintLine(3, strPAN & "-" & strDeducteeName)
                        Else
                            strInclude = strInclude & "^" & strPAN
                        End If
                    End If
                End While

                mySqlReader.Close()
            End If

            ' PANList.txt must be closed, and so flushed, before ProcessPANNew is called.
            FileClose(3)
            lblStatus.Text = "PAN File submitted : Waiting Response..."

            ' If ProcessPANNew returns False, neither the deductee master nor any PAN flags are
            ' touched. Only the status text changes.
            If ProcessPANNew(False) = True Then

                lblStatus.Text = "PAN File : Response Received"

                strPAN = ""
                Dim dt As DataTable
                Dim dr As DataRow
                ' Dir with the Directory attribute also matches ordinary files, so a non-empty
                ' result means ValidPAN.txt exists.
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "ValidPAN.txt", FileAttribute.Directory) <> "" Then
                    dt = New DataTable

                    ' Loads every 26Q deductee row for this assessee. The same SELECT string is
                    ' reused by UpdateDataSet below, so its column list must stay in line with the
                    ' fields set on each row.
                    strTransaction = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & lblAssesseeNo.Text & " And FormNo='26Q' "

                    DataGateway.CheckDatabaseConnection()
                    dt = Connect.GetTable(strTransaction)

                    ts = ObjFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "ValidPAN.txt", 1, 0)

                    ' Each line is read as "PAN-Name". The first 10 characters are the PAN, and
                    ' Mid from position 12 skips the separator. For example, "ABCDE1234F-RAM"
                    ' gives PAN "ABCDE1234F" and name "RAM".
                    While Not ts.AtEndOfStream
                        Dim str As String = ts.ReadLine
                        strPAN = str

                        If strPAN <> "" Then
                            strDeducteeName = Mid(strPAN, 12)

                            ' An existing master row with this PAN is reused (the first match).
                            ' Otherwise a new detached row is created. The PAN, name, form and
                            ' verified flag are all overwritten in either case.
                            If dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'").Length = 0 Then
                                dr = dt.NewRow
                            Else
                                dr = dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'")(0)
                            End If

                            lblStatus.Text = "Updating Master for verified PAN :" & Microsoft.VisualBasic.Left(strPAN, 10)

                            dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                            dr("PAN") = Microsoft.VisualBasic.Left(strPAN, 10)
                            dr("DeducteeName") = strDeducteeName
                            dr("PANVerified") = 1
                            dr("FormNo") = "26Q"

                            ' A new row is still detached, so this second Select finds nothing and
                            ' the row is added. An existing row is found and is not added twice.
                            If dt.Select("PAN = '" & Microsoft.VisualBasic.Left(strPAN, 10) & "'").Length = 0 Then
                                dt.Rows.Add(dr)
                            End If
                        End If
                    End While
                    ts.Close()

                    ' Writes all inserted and changed master rows back in one call, using the
                    ' adapter built from the SELECT above.
                    Connect.UpdateDataSet(strTransaction, dt)
                End If

                ' Lines are appended to strInclude exactly as read, with no "^" added here. The
                ' split in UpdatePANFlag therefore depends on each line already starting with "^".
                If Dir(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "InValidPAN.txt", FileAttribute.Directory) <> "" Then
                    ds = ObjFSO.OpenTextFile(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1\" & "InValidPAN.txt", 1, 0)

                    While Not ds.AtEndOfStream
                        strInclude = strInclude + ds.ReadLine
                        System.Windows.Forms.Application.DoEvents()
                    End While
                    ds.Close()
                End If

                lblStatus.Text = ""

                ' PANFlag is updated, and the grid reloaded, only when at least one invalid PAN
                ' was found. When every PAN is valid, neither step runs.
                If strInclude <> "" Then
                    UpdatePANFlag(strInclude)
                    LoadAllTransaction(False)
                End If

                If strInclude = "" Then
                    MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
                Else
                    MsgBox("Invalid PANs are found in your TDS Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
                End If

                lblStatus.Text = "PAN Verification Completed"
            Else
                lblStatus.Text = "PAN Verification Response not Received"
            End If

        End If

' Common exit point for the normal path, the No answer and the error path.
found:
        Me.Cursor = Cursors.Default

        Exit Sub
' Closes the request file and any open reader before reporting, then resumes at found so the wait
' cursor is cleared.
err_Renamed:
        FileClose(3)
        If rsTransaction IsNot Nothing AndAlso Not rsTransaction.IsClosed Then rsTransaction.Close()
        If mySqlReader IsNot Nothing AndAlso Not mySqlReader.IsClosed Then mySqlReader.Close()
        MsgBox("frmNonSalaryTDS - btnVerifyPAN_Click :" & vbCrLf & Err.Description)
        Resume found
    End Sub

    ''' <summary>
    ''' Sets PANFlag on the selected quarter's transaction rows from a "^"-separated list of invalid
    ''' PANs. Rows whose PAN is not in the list get 'Y', and rows whose PAN is in the list get 'N'.
    ''' The filters match the collection query except the deductee-master exclusion, so
    ''' already-verified PANs are flagged 'Y' too.
    ''' </summary>
    Private Sub UpdatePANFlag(ByVal strInvalidPANList As String)
        On Error GoTo ErrHand
        Dim strTransaction As String
        Dim strUpdateQuery As String

        If blnIsMySql = False Then
            strTransaction = "[TDS_NonSalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strTransaction = "`TDS_NonSalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        CheckTDSNonSalaryTDSTransactionTable("")

        If cboReturnType.Text = "Original" Then
            ' The list is turned into SQL literals by doubling quotes and then replacing each "^"
            ' with "','". For example, "^AAA^BBB" becomes "('','AAA','BBB')". The leading empty
            ' literal does not change the result because empty PANs are already excluded.
            strUpdateQuery = "Update " & strTransaction & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN( '" & strInvalidPANList.Replace("'", "''").Replace("^", "','") & "')  "
        Else
            strUpdateQuery = "Update " & strTransaction & " Set PANFlag='Y' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN Not IN('" & strInvalidPANList.Replace("'", "''").Replace("^", "','") & "')  "
        End If

        ' One connection check covers both UPDATE statements.
        DataGateway.CheckDatabaseConnection()
        Connect.RunSql(strUpdateQuery)

        ' The two statements use IN and NOT IN over the same list and filters, so they touch
        ' disjoint rows and their order does not matter.
        If cboReturnType.Text = "Original" Then
            strUpdateQuery = "Update " & strTransaction & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "'  And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN( '" & strInvalidPANList.Replace("'", "''").Replace("^", "','") & "')  "
        Else
            strUpdateQuery = "Update " & strTransaction & " Set PANFlag='N' Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & cboQuarter.Text & "' And ReturnType = '" & cboReturnType.Text & "' And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & " And PAN IN('" & strInvalidPANList.Replace("'", "''").Replace("^", "','") & "')  "
        End If

        Connect.RunSql(strUpdateQuery)

found:
        Exit Sub
' Any failure in either statement is reported, and the method returns without retrying. If the 'Y'
' update has already run, it stays applied.
ErrHand:
        MsgBox("frmNonSalaryTDS - UpdatePANFlag :" & vbCrLf & Err.Description)
        Resume found
    End Sub

    ''' <summary>
    ''' Every hover/leave pair in this file follows the same pattern. On hover the button takes
    ''' frmAssesseeIndex.btnImage.Image as its background, and on leave it takes that control's
    ''' BackgroundImage. Changing either image on frmAssesseeIndex changes every button here.
    ''' </summary>
    Private Sub btnCancel_MouseHover(sender As Object, e As EventArgs) Handles btnCancel.MouseHover
        btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Restores the resting look. This relies on btnImage.BackgroundImage holding the normal-state
    ''' picture.
    ''' </summary>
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

    ''' <summary>
    ''' The function-key buttons F1 to F12 each repeat the hover/leave image swap.
    ''' </summary>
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
    ''' Reloads transactions when the PAN flag filter changes. It first decides whether the period
    ''' dates differ from the standard bounds for the selected quarter index.
    ''' </summary>
    Private Sub cboPANFlag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPANFlag.SelectedIndexChanged
        On Error GoTo err_Renamed
        Dim blnIsModified As Boolean

        ' Changes raised while the form is loading are ignored, so the filter does not reload
        ' before the form is ready.
        If blnFormLoad = True Then
            Exit Sub
        End If

        ' Index 0 is the whole year, from 01/04 of the first year in lblFY to 31/03 of the last
        ' year. Indexes 1 to 3 are the three quarters within the first year. Index 4 runs from
        ' 01/01 to 31/03 of the last year. Any other index leaves blnIsModified at its default of
        ' False.
        Select Case cboQuarter.SelectedIndex
            Case 0
                ' The first four characters of lblFY give the starting year and the last four give
                ' the ending year. The period text must match exactly, in dd/MM/yyyy form, to
                ' count as unmodified.
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIsModified = False
                Else
                    blnIsModified = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIsModified = False
                Else
                    blnIsModified = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIsModified = False
                Else
                    blnIsModified = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnIsModified = False
                Else
                    blnIsModified = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnIsModified = False
                Else
                    blnIsModified = True
                End If

        End Select

        ' The modified flag is passed on, so LoadAllTransaction can tell a standard quarter period
        ' from a custom one.
        LoadAllTransaction(blnIsModified)

found:
        Exit Sub
' Errors are shown as information only, and the handler exits through found.
err_Renamed:
        MsgBox("Error at frmNonSalaryTDS : cboPANFlag_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume found
    End Sub
End Class
