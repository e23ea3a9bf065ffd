' Handles the filing and payment side of the non-salary TDS form. It checks the period-end date
' against the chosen quarter, matches the deductor name against the first record of a challan
' file, and zips the generated return file before opening the upload form. It also fills
' responsible-person fields from a stored authority record. Two routines drive a browser through
' DriverForAutomation: one fills the portal's challan download form with a date window taken from
' the challan grid, and one fills the e-payment form from the active grid row. Most routines read
' shared state: lblFY, whose first and last four characters are used as years, cboQuarter, the
' shared strOutFilePath and strWebbrowser, and the sprChallan_Sheet1 grid.
Imports System.IO
Imports OpenQA.Selenium

Partial Public Class frm140_NonSalaryTDS
    Inherits Form

    ''' <summary>
    ''' Checks only text that parses as a date. Index 0 accepts any day of the financial year, from
    ''' 1 April of the year in the first four characters of lblFY to 31 March of the year in the
    ''' last four. Indexes 1 to 4 each accept one three-month window, and index 4 falls in the later
    ''' calendar year. With lblFY "2023-2024", index 2 accepts 01/07/2023 to 30/09/2023, and
    ''' 15/10/2023 fails. The bounds are day-first text, so CDate reads them as intended only under
    ''' a day-first culture.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(sender As Object, e As EventArgs) Handles mskPeriodTo.LostFocus
        If IsDate(mskPeriodTo.Text) Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        ' On a failed check the box takes focus again so the user can correct the
                        ' entry.
                        mskPeriodTo.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Strings.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Strings.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Strings.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Strings.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only the first line of the file is examined, because the loop exits after one pass, or at
    ''' once if that line is blank. On Error Resume Next skips any failing statement, such as a
    ''' record with fewer than three fields. In that case the name stays empty and nothing is
    ''' changed.
    ''' </summary>
    Private Sub CheckTANName(strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        On Error Resume Next
        If strCSIFile = "" Then Exit Sub
        Dim objSR As New StreamReader(strCSIFile)

        Dim strResult As String = ""
        Dim strInput() As String = New String(100) {}
        Dim strDeductorNameInFile As String = ""
        Do While objSR.EndOfStream <> True
            strResult = objSR.ReadLine()
            If strResult = "" Then Exit Do
            ' Fields are caret-separated, so "A^B^XYZ LTD^..." gives "XYZ LTD" at index 2, which
            ' is the name compared below.
            strInput = Split(strResult, "^")
            strDeductorNameInFile = strInput(2).ToString.ToUpper
            ' The comparison ignores case, and an empty name in the file never triggers a change.
            ' When the file's name is copied into the form, it is the upper-cased text.
            If txtDeductorName.Text.ToUpper <> strDeductorNameInFile And strDeductorNameInFile <> "" Then
                ' Before FVU generation the user chooses whether to replace the name. Once the FVU
                ' has been generated, the file's name overwrites the form without asking.
                If blnAfterFVUGeneration = False Then
                    If MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strDeductorNameInFile & "'" & vbNewLine & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", vbYesNo Or vbQuestion) = vbYes Then
                        txtDeductorName.Text = strDeductorNameInFile
                    End If
                Else
                    txtDeductorName.Text = strDeductorNameInFile
                End If
            End If
            Exit Do
        Loop
        objSR.Close()
    End Sub

    Private Sub btnReports_MouseHover(sender As Object, e As EventArgs) Handles btnReports.MouseHover
        ' Both hover states are taken from the shared image control on frmAssesseeIndex: its Image
        ' on hover and its BackgroundImage on leave.
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(sender As Object, e As EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        ' Delegates to the MDI parent's report menu handler, passing the same sender and
        ' arguments.
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        ' The zip is rebuilt first, when it is missing or stale, so the upload form opens after
        ' any archive work has finished.
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "26Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        ' Shortens the year range, so "2023-2024" becomes "2023-24".
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        ' Runs the same steps as picUploadReturn_Click.
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "26Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    ''' <summary>
    ''' Copies the TAN and the responsible person's PAN into frmTDSSec194C and selects its zip
    ''' upload option before showing it. The wait cursor covers the time the form takes to show.
    ''' </summary>
    Private Sub picDSCUtility_Click(sender As Object, e As EventArgs) Handles picDSCUtility.Click
        Me.Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GenerateZIPFile()
        Dim strOutputFileName As String
        Dim intBytesRead As Integer
        ' Builds the return PDF name from the TAN, the quarter text and a six-digit year. TAN
        ' "ABCD12345E", quarter "Q2" and lblFY "2023-2024" give "ABCD12345E_140_Q2_202324.pdf".
        Dim strReturnPDF26Q As String = frmAssesseeIndex.txtTAN.Text & "_140_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"

        ' Zip work happens only when that PDF exists under str27APath; otherwise FVU error
        ' validation runs instead.
        If Dir(str27APath & strReturnPDF26Q, vbDirectory) <> "" Then

            ' TrimStart strips every leading backslash, and two are added back, so
            ' "\\\server\share\a.fvu" becomes "\\server\share\a.fvu".
            If strOutFilePath.StartsWith("\" & "\" & "\") Then
                strOutFilePath = "\" & "\" & strOutFilePath.TrimStart(CType("\", Char))
            End If

            Dim FI As New System.IO.FileInfo(strOutFilePath)
            ' A VB array bound is the last index, so the buffer holds Length plus one bytes. A
            ' file longer than Integer.MaxValue bytes makes the conversion throw.
            Dim arrReadBuffer(CType(FI.Length, Integer)) As Byte
            ' Upper-casing the path first makes ".fvu" match in any case, so "C:\Out\abc.fvu"
            ' gives "C:\OUT\ABC.zip".
            strOutputFileName = strOutFilePath.ToUpper.Replace(".FVU", ".zip")

            ' If the zip is already there and not older than the return file, nothing is rebuilt,
            ' the timer is stopped and btnF10_Click is left alone.
            If System.IO.File.Exists(strOutputFileName) = True AndAlso System.IO.File.GetLastWriteTime(strOutputFileName) >= System.IO.File.GetLastWriteTime(strOutFilePath) Then
                timFVUZip.Enabled = False
                Exit Sub
            Else
                ' The return file is opened read-only, and the zip file is created or truncated.
                Dim File As New System.IO.FileStream(strOutFilePath, IO.FileMode.Open, FileAccess.Read)
                Dim zipContent As New System.IO.FileStream(strOutputFileName, IO.FileMode.Create, FileAccess.Write)
                Dim zip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(zipContent)
                ' The entry is named by file name alone, so no folder path is stored in the
                ' archive.
                Dim entry As New ICSharpCode.SharpZipLib.Zip.ZipEntry(System.IO.Path.GetFileName(strOutFilePath))

                zip.PutNextEntry(entry)

                ' The byte count returned by Read bounds what is written to the entry.
                intBytesRead = File.Read(arrReadBuffer, 0, arrReadBuffer.Length)
                zip.Write(arrReadBuffer, 0, intBytesRead)

                ' The zip stream is closed before the file stream beneath it, so the archive is
                ' finished before the file closes.
                zip.Close()
                zipContent.Close()
                File.Close()

                timFVUZip.Enabled = False

                ' btnF10_Click runs only after a fresh zip and receives Nothing for both
                ' arguments, so it must not depend on them.
                btnF10_Click(Nothing, Nothing)
            End If

        Else
            Call FVUErrorValidation()
            timFVUZip.Enabled = False
        End If


    End Sub

    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Reloads the deductee list so it follows the hidden-deductee checkbox.
        LoadDeducteeMaster()
    End Sub

    Private Sub txtDeducteePAN_TextChanged(sender As Object, e As EventArgs) Handles txtDeducteePAN.TextChanged

    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        Call FillFromAssesseeIndex()
    End Sub

    Private Sub FillFromAssesseeIndex()
        Dim sSQL As String = ""
        Dim rsTmp As DataTable
        sSQL = ""
        ' Val turns a non-numeric assessee number into 0.
        sSQL = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        rsTmp = GetTable(sSQL)
        Dim i As Integer = 0
        ' Only the first matching row is used. With no rows the fields stay unchanged and no
        ' message appears.
        If rsTmp.Rows.Count > 0 Then
            ' IIf turns each database null into an empty string before ToString.
            txtPRName.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRName")) = True, "", rsTmp.Rows(i)("PRName")).ToString
            txtPRPAN.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRPAN")) = True, "", rsTmp.Rows(i)("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRDesignation")) = True, "", rsTmp.Rows(i)("PRDesignation")).ToString
            txtPRFlat.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRFlat")) = True, "", rsTmp.Rows(i)("PRFlat")).ToString
            txtPRPremise.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRPremises")) = True, "", rsTmp.Rows(i)("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRRoad")) = True, "", rsTmp.Rows(i)("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRArea")) = True, "", rsTmp.Rows(i)("PRArea")).ToString
            txtPRTown.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRCity")) = True, "", rsTmp.Rows(i)("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRPin")) = True, "", rsTmp.Rows(i)("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRState")) = True, "", rsTmp.Rows(i)("PRState")).ToString
            ' The STD box always gets the fixed text, not a stored value.
            txtPRSTD.Text = "91"
            txtPRPhone.Text = IIf(IsDBNull(rsTmp.Rows(i)("PRMobileNo")) = True, "", rsTmp.Rows(i)("PRMobileNo")).ToString
            txtPREmail.Text = IIf(IsDBNull(rsTmp.Rows(i)("PREmailID")) = True, "", rsTmp.Rows(i)("PREmailID")).ToString
            txtAIN.Text = IIf(IsDBNull(rsTmp.Rows(i)("AccountOfficerIDNo")) = True, "", rsTmp.Rows(i)("AccountOfficerIDNo")).ToString
            cboMinistry.Text = IIf(IsDBNull(rsTmp.Rows(i)("MinistryType")) = True, "", rsTmp.Rows(i)("MinistryType")).ToString
            txtMinistryOther.Text = IIf(IsDBNull(rsTmp.Rows(i)("MinistryOtherName")) = True, "", rsTmp.Rows(i)("MinistryOtherName")).ToString
            cboMinistryState.Text = IIf(IsDBNull(rsTmp.Rows(i)("StateName")) = True, "", rsTmp.Rows(i)("StateName")).ToString
            ShowMessage("Data fill secessfully from Assessee Index.")

        End If
    End Sub

    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        DownLoadCINFileFromChrome()
    End Sub

    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo err_Handler
        Dim intRow As Integer
        Dim dtStartDate As Date
        Dim dtEndDate As Date
        Dim dtChallanDate As Date
        Dim intCntr As Integer

        ' The default browser is saved in the shared variable, so later automation calls also use
        ' it.
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim drv As New DriverForAutomation(strWebbrowser)
        drv.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        Dim e As IWebElement

        ' Every element found under that id or name is submitted.
        For Each e In drv.getListofElementsbyIdOrName("form4")
            e.Submit()
        Next

        dtStartDate = CDate("01/04/" & Strings.Left(lblFY.Text, 4))
        dtEndDate = CDate(Date.Today)
        intCntr = 1
        ' For revised returns only rows with text in column 2 are counted; otherwise any row with
        ' a date in column 14 counts. The first counted date resets the start to one year before
        ' today. The end then moves forward to any later challan date, and the start moves back to
        ' any earlier one. With challans three months and two years old, the start is two years
        ' back and the end stays today.
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(intRow, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
                        dtChallanDate = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                        If intCntr = 1 Then dtStartDate = dtEndDate.AddYears(-1)
                        If dtChallanDate > dtEndDate Then dtEndDate = dtChallanDate
                        If dtStartDate > dtChallanDate Then dtStartDate = dtChallanDate
                        intCntr = intCntr + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
                    dtChallanDate = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                    If intCntr = 1 Then dtStartDate = dtEndDate.AddYears(-1)
                    If dtChallanDate > dtEndDate Then dtEndDate = dtChallanDate
                    If dtStartDate > dtChallanDate Then dtStartDate = dtChallanDate
                    intCntr = intCntr + 1
                End If
            End If

        Next
        ' The window sent to the portal runs from the start date worked out in the loop (one year
        ' back from the end when no challan is dated) to the later of today and the newest
        ' challan date.
        Dim strStartDate As String = If(intCntr = 1, dtEndDate.AddYears(-1), dtStartDate).ToString("dd/MM/yyyy")
        Dim strEndDate As String = dtEndDate.ToString("dd/MM/yyyy")

        ''**** FILLING TAN DETAILS IN PORTAL
        drv.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)

        ' Each date is dd/MM/yyyy text. The day comes from the first two characters and the year
        ' from the last four, both typed, and the month from characters four and five, chosen in a
        ' dropdown by value.
        drv.PerformsendKeysByName("TAN_FROM_DT_DD", Strings.Left(strStartDate, 2))
        drv.PerformsendKeysByName("TAN_FROM_DT_YY", Strings.Right(strStartDate, 4))
        drv.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(strStartDate, 4, 2))

        drv.PerformsendKeysByName("TAN_TO_DT_DD", Strings.Left(strEndDate, 2))
        drv.PerformsendKeysByName("TAN_TO_DT_YY", Strings.Right(strEndDate, 4))
        drv.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(strEndDate, 4, 2))

        drv.PerformButtonClickByName("DOWLOADFILE")

        ' The driver is released as soon as the download button has been clicked.
        drv.DisposeForDriver(strWebbrowser)
exit_Handler:
        Exit Sub
err_Handler:
        ' The driver is released before the message, and Resume leaves through exit_Handler so the
        ' error state is cleared.
        If drv IsNot Nothing Then drv.DisposeForDriver(strWebbrowser)
        MsgBox("frm140_NonSalaryTDS- DownLoadCINFileFromChrome() : " & vbNewLine & Err.Description)
        Resume exit_Handler
    End Sub

    Private Sub EPaymentChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EpaymentByChrome()
    End Sub

    Public Sub EpaymentByChrome()
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim drv As New DriverForAutomation(strWebbrowser)
        ' Finally releases the driver even when a step throws, and the exception still reaches the
        ' caller.
        Try

        drv.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")

        drv.PerformScript("sendRequest(281)")

        Dim strMinorCode As String = ""
        ' Column 15 of the active row picks the minor head radio. Text starting with "200" or
        ' "400" selects that value, and anything else falls back to 200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            drv.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            drv.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            drv.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        ' Column 18 picks the major head. Only text starting with "020" selects 0020; everything
        ' else selects 0021.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            drv.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            drv.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            drv.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        drv.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        drv.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        drv.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        drv.PerformsendKeysByName("Add_Line4", txtArea.Text)
        drv.PerformsendKeysByName("Add_Line5", txtCity.Text)
        drv.PerformsendKeysByName("Add_PIN", txtPIN.Text)
        Dim el As IList(Of IWebElement) = drv.getListofElementsbyIdOrName("Add_State")
        Dim e As IWebElement
        ' Each dropdown returned under the name is set by its visible text.
        For Each e In el
            drv.PerformDropdownUsingWebElement(e, cboState.Text, "Text")
        Next

        el = drv.getListofElementsbyIdOrName("AssessYear")
        For Each e In el
            ' The year's last two digits plus one give the suffix, so lblFY "2023-2024" selects
            ' "2024-25".
            drv.PerformDropdownUsingWebElement(e, Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 2) + 1), "Text")
        Next

        drv.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        drv.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        drv.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)
        ' The nature code comes from column 3 of the active row through EncodeNatureOfPayment.
        drv.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))
        Finally
            drv.DisposeForDriver(strWebbrowser)
        End Try
    End Sub

    Private Sub EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPaymentToIncomeTaxPortalToolStripMenuItem.Click
        Dim strNature As String = ""
        ' A blank nature cell leaves the code as an empty string instead of calling the encoder.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            strNature = EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString)
        End If

        ' The array holds the nature code followed by the values of columns 4 to 10, seven numbers
        ' in all. Val makes blank or non-numeric cells 0, and each number is stored as text.
        Dim strParam() As String = {strNature, Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value),
                              Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)
                             }
        Dim objITD As New clsITD
        ' The year is passed in full form here, so "2023-2024" becomes "2024-2025".
        objITD.loginITD("281", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Strings.Right(lblFY.Text, 4) & "-" & (Val(Strings.Right(lblFY.Text, 4)) + 1), strParam)
    End Sub

End Class
