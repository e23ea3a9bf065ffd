' Handlers on the 27Q form that keep the reporting period inside the chosen quarter, reload
' transactions, fill reason and remark cells in the entry grid, match the deductor name against a
' challan file, and zip the generated return before the upload screens open. Most handlers share
' two inputs: lblFY, where the first four characters give the start year and the last four the end
' year, and cboQuarter, where index 0 is the whole year and 1 to 4 are the quarters.
' GenerateZIPFile relies on strOutFilePath and str27APath being set elsewhere. It must run before
' the upload form opens, which is why both upload pictures call it first.
Option Strict Off
Option Explicit On

Imports System.IO.File
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub ViewBINDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click
        ' Errors are skipped rather than raised, so a missing page element or a failed navigation
        ' leaves the browser form open and still resets the cursor at the end.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        frmWebTDSCPC.Show() : frmWebTDSCPC.BringToFront()

        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False

        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")

        ' Waits first on IsBusy and then on ReadyState while pumping messages, so the page's form
        ' exists before its field is written.
        Do While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        Loop

        Do While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' Writes the TAN from the assessee index into the "tan" field of the named page form; the
        ' user submits the page by hand.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text

        ' Waits again so any page activity started by setting the field finishes before the cursor
        ' goes back to normal.
        Do While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        Loop

        Do While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            System.Windows.Forms.Application.DoEvents()
        Loop

        Me.Cursor = Cursors.Default

    End Sub
    Private Sub cboDeducteeCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeducteeCode.SelectedIndexChanged
        Dim blnExcludeRateDiff As Boolean

        ' Changes of the combo fired while the form is still loading must not trigger a reload.
        If blnFormLoad Then Return

        ' The flag is True when the period boxes differ from the exact bounds of the selected
        ' quarter. For example, with lblFY "2023-2024" and index 4, only "01/01/2024" to
        ' "31/03/2024" gives False. An index outside 0 to 4 leaves the flag at its default, False.
        Select Case cboQuarter.SelectedIndex
            Case 0 'Whole Year
                blnExcludeRateDiff = Not (mskPeriodFrom.Text = "01/04/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & VB.Right(lblFY.Text, 4))
            Case 1 '1st Quarter
                blnExcludeRateDiff = Not (mskPeriodFrom.Text = "01/04/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & VB.Left(lblFY.Text, 4))
            Case 2 '2nd Quarter
                blnExcludeRateDiff = Not (mskPeriodFrom.Text = "01/07/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & VB.Left(lblFY.Text, 4))
            Case 3 '3rd Quarter
                blnExcludeRateDiff = Not (mskPeriodFrom.Text = "01/10/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & VB.Left(lblFY.Text, 4))
            Case 4 '4th Quarter
                blnExcludeRateDiff = Not (mskPeriodFrom.Text = "01/01/" & VB.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & VB.Right(lblFY.Text, 4))
        End Select

        Call LoadAllTransaction(blnExcludeRateDiff)

    End Sub
    Private Sub PopulateReasonCertificateNo()

        Dim strCertificateNo As String
        Dim strRemark As String

        Dim strNOD As String
        Dim strDeducteeCode As String
        Dim strDeducteeType As String

        strCertificateNo = ""
        strRemark = ""

        ' The grid cells used are fixed positions: (5,5) holds the value passed as NOD, (1,9) the
        ' deductee code and (1,1) the deductee type.
        strNOD = Trim(sprEntry_Sheet1.Cells(5, 5).Text)
        strDeducteeCode = Trim(sprEntry_Sheet1.Cells(1, 9).Text)
        strDeducteeType = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Both NOD and the deductee code are required; without them the reason and remark cells
        ' stay as they are.
        If strNOD = "" Or strDeducteeCode = "" Then Exit Sub

        ' Only the first three characters of the code are passed on, so "194X..." becomes "194".
        If strDeducteeCode <> "" Then strDeducteeCode = VB.Left(strDeducteeCode, 3)

        ' Both output strings start empty, so when the call leaves them unset neither cell (2,3)
        ' nor cell (3,3) is changed.
        Call GetReasonCertificate(CLng(Val(lblAssesseeNo.Text)), strDeducteeType, "27Q", lblFY.Text, strNOD, strDeducteeCode, strCertificateNo, strRemark)

        If strCertificateNo <> "" Then
            ' Only the first letter of the certificate number selects the reason text; letters
            ' other than A, B, C or T leave cell (2,3) unchanged.
            Select Case VB.Left(strCertificateNo, 1)
                Case "A" '197
                    sprEntry_Sheet1.Cells(2, 3).Text = "A-In case of lower deduction or no deduction on account of certificate under section 197"
                Case "B" ' 197A
                    sprEntry_Sheet1.Cells(2, 3).Text = "B-In case of no deduction on account of declaration under section 197A"
                Case "C" '206AA
                    sprEntry_Sheet1.Cells(2, 3).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                Case "T" 'Other 
                    sprEntry_Sheet1.Cells(2, 3).Text = "S-For software acquired under section 195 (Notification 21/2012)"
            End Select
        End If

        If strRemark <> "" Then
            sprEntry_Sheet1.Cells(3, 3).Text = strRemark
        End If
    End Sub

    Private Sub mskPeriodFrom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPeriodFrom.LostFocus

        ' Text that is not a date is left for later checks; only a real date is compared with the
        ' quarter bounds.
        If Not IsDate(mskPeriodFrom.Text) Then Exit Sub

        ' The bounds are built as day-first strings from lblFY, so CDate must parse them under a
        ' day/month/year culture. On a mismatch the user is warned and focus returns, but the text
        ' is not cleared.
        Select Case cboQuarter.SelectedIndex
            Case 0 'Whole Year
                If CDate(mskPeriodFrom.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                    Exit Sub
                End If
            Case 1 '1st Quarter
                If CDate(mskPeriodFrom.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                    Exit Sub
                End If
            Case 2 '2nd Quarter
                If CDate(mskPeriodFrom.Text) < CDate("01/07/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                    Exit Sub
                End If
            Case 3 '3rd Quarter
                If CDate(mskPeriodFrom.Text) < CDate("01/10/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                    Exit Sub
                End If
            Case 4 '4th Quarter
                If CDate(mskPeriodFrom.Text) < CDate("01/01/" & VB.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodFrom.Focus()
                    Exit Sub
                End If
        End Select

    End Sub
    Private Sub mskPeriodTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPeriodTo.LostFocus

        ' Same check as the From date, applied to the To date against the same quarter bounds.
        If Not IsDate(mskPeriodTo.Text) Then Exit Sub

        Select Case cboQuarter.SelectedIndex
            Case 0 'Whole Year
                If CDate(mskPeriodTo.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodTo.Focus()
                    Exit Sub
                End If
            Case 1 '1st Quarter
                If CDate(mskPeriodTo.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodTo.Focus()
                    Exit Sub
                End If
            Case 2 '2nd Quarter
                If CDate(mskPeriodTo.Text) < CDate("01/07/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodTo.Focus()
                    Exit Sub
                End If
            Case 3 '3rd Quarter
                If CDate(mskPeriodTo.Text) < CDate("01/10/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & VB.Left(lblFY.Text, 4)) Then
                    MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodTo.Focus()
                    Exit Sub
                End If
            Case 4 '4th Quarter
                If CDate(mskPeriodTo.Text) < CDate("01/01/" & VB.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                    MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                    mskPeriodTo.Focus()
                    Exit Sub
                End If
        End Select

    End Sub
    Private Sub btnViewData_Click(sender As Object, e As EventArgs) Handles btnViewData.Click
        ' This button always asks for rate-difference rows to be excluded, whatever the period
        ' shown.
        LoadAllTransaction(True)
    End Sub
    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click

        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)

    End Sub
    Private Sub btnReports_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.MouseHover
        ' Hover and leave swap the button background between two images kept on the assessee index
        ' form.
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnReports_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub CheckTANName(ByVal strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)

        ' Errors are skipped, so a missing file or a line with fewer than three "^" fields does
        ' not stop the form.
        On Error Resume Next

        Dim strData As String

        Dim arrData(100) As String
        Dim strTANName As String

        If strCSIFile = "" Then Exit Sub

        ' Opens the challan file given by path; an empty path returns before any file access.
        Dim objSR As System.IO.StreamReader : objSR = System.IO.File.OpenText(strCSIFile) : strData = ""

        While Not (objSR.EndOfStream)

            strData = objSR.ReadLine()
            If strData <> "" Then
                ' Fields are separated by "^", and the third field (index 2) is taken as the name
                ' as per TAN, compared in upper case.
                arrData = Split(strData, "^")

                strTANName = arrData(2).ToString.ToUpper

                ' On a mismatch the user is asked only before FVU generation; after generation the
                ' form name is left alone. When the names match ignoring case, the form gets the
                ' upper-case version.
                If Not (txtDeductorName.Text.ToUpper = strTANName) And (strTANName <> "") Then
                    If blnAfterFVUGeneration = False Then
                        If (MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strTANName & "'" & vbCrLf & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.YesNo + MsgBoxStyle.Question)) = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strTANName
                        End If
                    End If
                ElseIf strTANName <> "" Then
                    txtDeductorName.Text = strTANName
                End If
            End If
            ' The loop ends after one pass, so only the first line is examined, even if it is
            ' empty.
            Exit While
        End While
        objSR.Close()
    End Sub
    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        ' The zip is built first so the upload form can pick it up; the FY text is shortened for
        ' the upload combo, e.g. "2023-2024" becomes "2023-24".
        GenerateZIPFile()
        frmOnlineUpload.Show() : frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub
    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        ' Same preparation as the upload picture: build the zip, then open the upload form preset
        ' to 27Q, this quarter and the short FY.
        GenerateZIPFile()
        frmOnlineUpload.Show() : frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub
    Private Sub picDSCUtility_Click(sender As Object, e As EventArgs) Handles picDSCUtility.Click
        Me.Cursor = Cursors.WaitCursor
        ' Presets the signing form with the TAN as user id and the responsible person's PAN, and
        ' selects the zip upload option.
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub GenerateZIPFile()
        On Error GoTo L1
        Dim strOutputFileName As String
        Dim byteReadCount As Integer
        Dim objFileInfo As FileInfo
        Dim byteBuffer() As Byte
        Dim objFileStream As FileStream = Nothing
        Dim objOutputFileZipStream As FileStream = Nothing
        Dim objZipOutputStream As ZipOutputStream = Nothing
        Dim objZipEntry As ZipEntry

        Dim str27APDFFileName As String

        ' The expected 27A file name joins TAN, quarter and a six-digit year, e.g. FY "2023-2024"
        ' gives "202324". Zipping goes ahead only when that PDF is found in str27APath.
        str27APDFFileName = "27A_" & frmAssesseeIndex.txtTAN.Text & "_27Q_" & cboQuarter.Text & "_" & VB.Left(lblFY.Text, 4) & VB.Right(lblFY.Text, 2) & ".pdf"
        If Not Dir(str27APath & str27APDFFileName, vbDirectory) = "" Then

            'Create a Byte buffer with the size of the file
            objFileInfo = New FileInfo(strOutFilePath)
            ' The buffer covers the whole FVU file, so one Read call copies it in a single pass.
            byteBuffer = New Byte(CInt(objFileInfo.Length)) {}
            ' The whole path is upper-cased before the extension is replaced, e.g. "c:\out\a.fvu"
            ' becomes "C:\OUT\A.zip".
            strOutputFileName = strOutFilePath.ToUpper.Replace(".FVU", ".zip")

            ' An existing zip is kept as it is; returning here skips both the timer stop and the
            ' btnF10_Click call.
            If File.Exists(strOutputFileName) Then Exit Sub

            'Set the Input FileStream  
            objFileStream = New FileStream(strOutFilePath, FileMode.Open, FileAccess.Read)

            'Set the Zip Output Stream  
            objOutputFileZipStream = New FileStream(strOutputFileName, FileMode.Create, FileAccess.Write)
            ' The archive holds a single entry named after the FVU file alone, without its folder.
            objZipOutputStream = New ZipOutputStream(objOutputFileZipStream)

            'Create a ZipEntry and add to ZipOutputStream (Compression)  
            objZipEntry = New ZipEntry(System.IO.Path.GetFileName(strOutFilePath))
            objZipOutputStream.PutNextEntry(objZipEntry)

            'Write Compressed File 
            byteReadCount = objFileStream.Read(byteBuffer, 0, byteBuffer.Length)
            objZipOutputStream.Write(byteBuffer, 0, byteReadCount)

            'Close All the FileStream and ZipOutputStream object  
            objZipOutputStream.Close()
            objOutputFileZipStream.Close()
            objFileStream.Close()

            ' Stops the timer that polls for the zip and then runs the F10 button's action.
            timFVUZip.Enabled = False
            Call btnF10_Click(Nothing, Nothing)

        Else
            ' Without the 27A PDF, FVU error validation runs instead and the polling timer is
            ' stopped.
            Call FVUErrorValidation()
            timFVUZip.Enabled = False
        End If
' Both normal and error exits close whichever streams were opened, skipping any close that itself
' fails.
L0:     On Error Resume Next
        If objZipOutputStream IsNot Nothing Then objZipOutputStream.Close()
        If objOutputFileZipStream IsNot Nothing Then objOutputFileZipStream.Close()
        If objFileStream IsNot Nothing Then objFileStream.Close()
        Exit Sub
' Any error is reported with the method name, then control resumes at the cleanup block.
L1:     MsgBox("frmNonSalaryNonResidence - GenerateZIPFile :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Reloads the deductee list each time the hidden-deductee option changes.
        Call LoadDeducteeMaster()
    End Sub
    Private Sub txtDeducteePAN_TextChanged(sender As Object, e As EventArgs) Handles txtDeducteePAN.TextChanged
    End Sub
    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click

        Call FillFromAssesseeIndex()

    End Sub

End Class
