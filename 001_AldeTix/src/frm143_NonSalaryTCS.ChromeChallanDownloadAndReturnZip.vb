' Prepares and submits return-filing side tasks: it zips the generated return file for upload,
' copies responsible-person details from the assessee index, and drives browser sessions on the
' tax portal through DriverForAutomation. One session downloads the challan file for a date range
' worked out from the challan grid. The other prefills an e-payment form from the active challan
' row. The timFVUZip timer calls GenerateZIPFile on each tick until that method disables it, which
' happens when a zip is written (then btnF10_Click runs), when the zip is already current, or when
' the expected PDF is absent (then FVUErrorValidation runs). The PAN flag update reads rows from
' sprTransDetails_Sheet1, honours its active filter, and writes verified states from dtPAN back to
' the year's transaction table before reloading the grid.
Imports System.Data.SqlClient
Imports System.Threading
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Security.Cryptography
Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.GZip
Imports ICSharpCode.SharpZipLib.Zip.Compression
Imports ICSharpCode.SharpZipLib.Zip.Compression.Streams

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

#Region "Form Event"

#Region "PCTDS File Generate Events"
    ''' <summary>
    ''' Zips the return file at strOutFilePath into a sibling .zip, but only once the matching PDF,
    ''' named from TAN, form 143, quarter and financial year, exists in str27APath. Every path out
    ''' except the error handler sets timFVUZip.Enabled to False, so after an error the timer keeps
    ''' running and the next tick retries.
    ''' </summary>
    Private Sub GenerateZIPFile()
        On Error GoTo L1
        Dim sourceFile As Stream = Nothing
        Dim destinationFile As Stream = Nothing

        Dim strFvuFileName As String
        ' For quarter Q1 and lblFY "2024-2025" the name is <TAN>_143_Q1_202425.pdf, built from the
        ' first four and last two characters of the year label.
        strFvuFileName = frmAssesseeIndex.txtTAN.Text & "_" & "143" & "_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"
        ' Dir returns an empty string when nothing matches, so a missing PDF goes to
        ' FVUErrorValidation in the Else branch.
        If Dir(str27APath & strFvuFileName, vbDirectory) <> "" Then
            ' TrimStart removes every leading backslash and exactly two are put back, so
            ' "\\\server\share\r1.fvu" becomes "\\server\share\r1.fvu".
            If strOutFilePath.StartsWith("\\\") Then
                strOutFilePath = "\\" & strOutFilePath.TrimStart("\")
            End If
            Dim filesToCompress As New FileInfo(strOutFilePath)
            ' VB array bounds are upper indexes, so this holds Length + 1 bytes; only the count
            ' returned by Read is written to the entry, so the extra byte never reaches the zip.
            Dim buffer As Byte() = New Byte(filesToCompress.Length) {}
            Dim strZipPath As String
            ' The path is uppercased before the extension is swapped, so "C:\Out\r1.fvu" gives
            ' "C:\OUT\R1.zip".
            strZipPath = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
            ' Returning here, when the zip is not older than the return file, stops timFVUZip and
            ' skips btnF10_Click.
            If File.Exists(strZipPath) AndAlso File.GetLastWriteTime(strZipPath) >= File.GetLastWriteTime(strOutFilePath) Then
                timFVUZip.Enabled = False
                Exit Sub
            End If
            sourceFile = New System.IO.FileStream(strOutFilePath, FileMode.Open, FileAccess.Read)
            ' FileMode.Create overwrites an older zip left from an earlier run.
            destinationFile = New FileStream(strZipPath, FileMode.Create, FileAccess.Write)
            Dim output As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(destinationFile)
            ' The entry carries only the file name, so the archive holds one file at its root with
            ' no folder path.
            Dim entry As New ZipEntry(Path.GetFileName(strOutFilePath))
            output.PutNextEntry(entry)
            Dim size As Integer = sourceFile.Read(buffer, 0, buffer.Length)
            output.Write(buffer, 0, size)
            output.Close()
            destinationFile.Close()
            sourceFile.Close()
            timFVUZip.Enabled = False
            ' btnF10_Click runs only after all three streams are closed and the timer is off.
            btnF10_Click(Nothing, Nothing)
        Else
            FVUErrorValidation()
            timFVUZip.Enabled = False
        End If
L0:
        Exit Sub
L1:
        ' Streams opened before the failure are closed so their handles are released before the
        ' next timer tick retries.
        If sourceFile IsNot Nothing Then sourceFile.Close()
        If destinationFile IsNot Nothing Then destinationFile.Close()
        MsgBox("frm143_NonSalaryTCS- GenerateZIPFile :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Zips first, then opens frmOnlineUpload preset to form 27EQ; the FY label "2024-2025" becomes
    ''' "2024-25" by replacing "-20" with "-".
    ''' </summary>
    Private Sub picViewReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27EQ"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub
#End Region

    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        ' Toggling the hidden-deductee option reloads the deductee list.
        LoadDeducteeMaster()
    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub
    ''' <summary>
    ''' Copies the first TDS_TDSAuthority row for the assessee number into the responsible-person
    ''' and ministry fields. DBNull columns become empty text, the STD code is fixed to "91", and
    ''' the mobile number goes into the phone box. With no matching row nothing changes and no
    ''' message appears; a non-numeric assessee label makes Val return 0.
    ''' </summary>
    Private Sub FillFromAssesseeIndex()
        Dim strSelectQuery As String = ""
        Dim dtTable As DataTable
        strSelectQuery = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)

        dtTable = Connect.GetTable(strSelectQuery)
        Dim iCount As Integer = 0
        If dtTable.Rows.Count > 0 Then
            txtPRName.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRName")) = True, "", dtTable.Rows(iCount)("PRName")).ToString
            txtPRPAN.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRPAN")) = True, "", dtTable.Rows(iCount)("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRDesignation")) = True, "", dtTable.Rows(iCount)("PRDesignation")).ToString
            txtPRFlat.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRFlat")) = True, "", dtTable.Rows(iCount)("PRFlat")).ToString
            txtPRPremise.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRPremises")) = True, "", dtTable.Rows(iCount)("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRRoad")) = True, "", dtTable.Rows(iCount)("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRArea")) = True, "", dtTable.Rows(iCount)("PRArea")).ToString
            txtPRTown.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRCity")) = True, "", dtTable.Rows(iCount)("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRPin")) = True, "", dtTable.Rows(iCount)("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRState")) = True, "", dtTable.Rows(iCount)("PRState")).ToString
            txtPRSTD.Text = "91"
            txtPRPhone.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PRMobileNo")) = True, "", dtTable.Rows(iCount)("PRMobileNo")).ToString
            txtPREmail.Text = IIf(IsDBNull(dtTable.Rows(iCount)("PREmailID")) = True, "", dtTable.Rows(iCount)("PREmailID")).ToString
            txtAIN.Text = IIf(IsDBNull(dtTable.Rows(iCount)("AccountOfficerIDNo")) = True, "", dtTable.Rows(iCount)("AccountOfficerIDNo")).ToString
            cboMinistry.Text = IIf(IsDBNull(dtTable.Rows(iCount)("MinistryType")) = True, "", dtTable.Rows(iCount)("MinistryType")).ToString
            txtMinistryOther.Text = IIf(IsDBNull(dtTable.Rows(iCount)("MinistryOtherName")) = True, "", dtTable.Rows(iCount)("MinistryOtherName")).ToString
            cboMinistryState.Text = IIf(IsDBNull(dtTable.Rows(iCount)("StateName")) = True, "", dtTable.Rows(iCount)("StateName")).ToString
            ShowMessage("Data fill secessfully from Assessee Index.")
        End If
    End Sub

#End Region

#Region "Subrotuine"
    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo L1
        DownLoadCINFileFromChrome()
L0:
        Exit Sub
L1:
        MsgBox("Error at frm143_NonSalaryTCS- DownloadChallanFileUsingChromeToolStripMenuItem_Click : " & vbCrLf & Err.Description)
        Resume L0
    End Sub
    ''' <summary>
    ''' Opens the challan-status page and submits every element found as form4. It then fills the
    ''' TAN and a from/to date range and clicks the download button. The driver is disposed after
    ''' the click and also in the error handler, so the browser is closed after a failed step too.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()
        On Error GoTo L1
        ' An unset browser choice falls back to Chrome, and the same value is passed again when
        ' disposing.
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim objDriverForAutomation As New DriverForAutomation(strWebbrowser)
        objDriverForAutomation.Navigate("https://tin.tin.nsdl.com/oltas/index.html")
        For Each webElement In objDriverForAutomation.getListofElementsbyIdOrName("form4")
            webElement.Submit()
        Next

        Dim iRow As Integer
        Dim dtFromDate, dtLastDate, dtToDate As Date
        Dim iCount As Integer
        dtFromDate = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
        dtLastDate = DateTime.Today
        iCount = 1
        ' Scans column 14 of each challan row for a date; in a Revised return only rows with
        ' column 2 filled count. The range ends up running from the earlier of one year before
        ' today and the oldest challan date, to the later of today and the newest challan date.
        For iRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(iRow, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(iRow, 14).Text) = True Then
                        dtToDate = CDate(sprChallan_Sheet1.Cells(iRow, 14).Text)
                        ' iCount = 1 marks the first dated row, where the start is reset to a year
                        ' before today ahead of the minimum check below. Example: today 15/06/2024
                        ' with challans dated 10/05/2023 and 07/07/2024 gives 10/05/2023 to
                        ' 07/07/2024.
                        If iCount = 1 Then
                            dtFromDate = dtLastDate.AddYears(-1)
                        End If
                        If Date.Compare(dtToDate, dtLastDate) > 0 Then
                            dtLastDate = dtToDate
                        End If
                        If Date.Compare(dtFromDate, dtToDate) > 0 Then
                            dtFromDate = dtToDate
                        End If
                        iCount = iCount + 1
                    End If
                End If

            Else
                ' Same range logic as the Revised branch, without the column 2 check.
                If IsDate(sprChallan_Sheet1.Cells(iRow, 14).Text) = True Then
                    dtToDate = CDate(sprChallan_Sheet1.Cells(iRow, 14).Text)
                    If iCount = 1 Then
                        dtFromDate = dtLastDate.AddYears(-1)
                    End If
                    If Date.Compare(dtToDate, dtLastDate) > 0 Then
                        dtLastDate = dtToDate
                    End If
                    If Date.Compare(dtFromDate, dtToDate) > 0 Then
                        dtFromDate = dtToDate
                    End If
                    iCount = iCount + 1
                End If

            End If

        Next

        Dim strFromDt As String
        Dim strToDt As String
        ' The portal range runs from dtFromDate to dtLastDate; with no dated challan it is the year
        ' ending at dtLastDate, so 15/06/2024 sends 15/06/2023 to 15/06/2024.
        strFromDt = If(iCount = 1, dtLastDate.AddYears(-1), dtFromDate).ToString("dd/MM/yyyy")
        strToDt = dtLastDate.ToString("dd/MM/yyyy")
        ' The portal takes each date in three parts. Day and year are typed from the first two and
        ' last four characters of the dd/MM/yyyy text, and the month is picked by value from
        ' characters 4 and 5, so 10/05/2023 sends 10, 2023 and 05.
        objDriverForAutomation.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)
        objDriverForAutomation.PerformsendKeysByName("TAN_FROM_DT_DD", Microsoft.VisualBasic.Left(strFromDt, 2))
        objDriverForAutomation.PerformsendKeysByName("TAN_FROM_DT_YY", Microsoft.VisualBasic.Right(strFromDt, 4))
        objDriverForAutomation.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Mid(strFromDt, 4, 2))


        objDriverForAutomation.PerformsendKeysByName("TAN_TO_DT_DD", Microsoft.VisualBasic.Left(strToDt, 2))
        objDriverForAutomation.PerformsendKeysByName("TAN_TO_DT_YY", Microsoft.VisualBasic.Right(strToDt, 4))
        objDriverForAutomation.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Mid(strToDt, 4, 2))
        objDriverForAutomation.PerformButtonClickByName("DOWLOADFILE")
        objDriverForAutomation.DisposeForDriver(strWebbrowser)


L0:
        Exit Sub
L1:
        If objDriverForAutomation IsNot Nothing Then objDriverForAutomation.DisposeForDriver(strWebbrowser)
        MsgBox("frm143_NonSalaryTCS- DownLoadCINFileFromChrome() : " & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub EPaymentChromeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EpaymentByChrome()
    End Sub
    ''' <summary>
    ''' There is no error handler here, so a failed portal step is raised to the caller, after the
    ''' driver is disposed.
    ''' </summary>
    Public Sub EpaymentByChrome()
        ' Every value comes from the active row of the challan grid and the form's address boxes;
        ' the Finally disposes the driver on success as well, so the browser closes once the last
        ' field is typed.
        If strWebbrowser = "" Then strWebbrowser = "Chrome"
        Dim objDriverForAutomation As New DriverForAutomation(strWebbrowser)
        Try
        objDriverForAutomation.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        objDriverForAutomation.PerformScript("sendRequest(281)")
        Dim strTDSTCSFlag As String = ""

        ' The minor head follows the start of column 15: text starting with 400 selects 400, and
        ' 200 or anything else selects 200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            objDriverForAutomation.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            objDriverForAutomation.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            objDriverForAutomation.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        ' The major head follows column 18: "020" selects 0020, and "021" or anything else selects
        ' 0021, since the portal radio values have four digits.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            objDriverForAutomation.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            objDriverForAutomation.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            objDriverForAutomation.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        objDriverForAutomation.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_Line4", txtArea.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_Line5", txtCity.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_PIN", txtPIN.Text)

        Dim wecCollection As IList(Of OpenQA.Selenium.IWebElement)
        ' Every element named or identified as Add_State gets the state chosen by its visible
        ' text.
        wecCollection = objDriverForAutomation.getListofElementsbyIdOrName("Add_State")
        For Each wec In wecCollection
            objDriverForAutomation.PerformDropdownUsingWebElement(wec, cboState.Text, "Text")

        Next

        wecCollection = objDriverForAutomation.getListofElementsbyIdOrName("AssessYear")
        For Each wec In wecCollection
            ' The assessment year is the year after the financial year: lblFY "2024-2025" gives
            ' "2025" & "-" & 26, so "2025-26" is chosen by text.
            objDriverForAutomation.PerformDropdownUsingWebElement(wec, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2) + 1), "Text")
        Next
        objDriverForAutomation.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        objDriverForAutomation.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)
        ' Nature of payment comes from column 3 of the active row, passed through
        ' EncodeNatureOfPayment.
        objDriverForAutomation.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString))
        Finally
            objDriverForAutomation.DisposeForDriver(strWebbrowser)
        End Try
    End Sub


    ''' <summary>
    ''' Each tick retries GenerateZIPFile until it disables the timer; that method reports its own
    ''' errors, and Resume Next keeps any other failure from escaping the tick.
    ''' </summary>
    Private Sub timFVUZip_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timFVUZip.Tick
        On Error Resume Next
        GenerateZIPFile()

    End Sub

    ''' <summary>
    ''' Collects transaction IDs whose PAN flag in column 32 is not Y and whose PAN in column 3 is a
    ''' real value, not empty and not PANINVALID, PANAPPLIED or PANNOTAVBL. In a Revised return only
    ''' rows marked Add in column 1 qualify. Those rows get PANFlag reset from dtPAN and saved.
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        On Error GoTo L1
        ' If either combo is unset, the method stops before any grid or database work.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", vbInformation)
            Exit Sub
        End If
        Dim strSQL As String
        ' The CType needs the sheet's filter to be a HideRowFilter; any other filter type raises
        ' an error and lands in L1.
        Dim mvarFilterSelection As FarPoint.Win.Spread.HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        Dim icheckedRecords() As Integer = mvarFilterSelection.GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", vbQuestion + vbYesNo) = vbYes Then
            Dim strTransID As String = ""
            Dim iRow As Integer
            '======================================================
            '  Mark the PanVerification flag for all PAN which is Verified  
            '======================================================
            If icheckedRecords Is Nothing Then
                For iRow = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(iRow, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(iRow, 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "" Then
                            ' IDs are joined as "12, 15, 20", the text that is later placed inside
                            ' the SQL In(...) list.
                            If strTransID = "" Then
                                strTransID = sprTransDetails_Sheet1.Cells(iRow, 0).Text
                            Else
                                strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(iRow, 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(iRow, 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(iRow, 3).Text <> "" Then
                            If strTransID = "" Then
                                strTransID = sprTransDetails_Sheet1.Cells(iRow, 0).Text
                            Else
                                strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(iRow, 0).Text
                            End If
                        End If
                    End If
                Next
            Else      '  all filter record selected
                For iRow = 0 To icheckedRecords.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "" Then
                            If strTransID = "" Then
                                strTransID = sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 0).Text
                            Else
                                strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 0).Text
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 32).Text <> "Y" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 3).Text <> "" Then
                            If strTransID = "" Then
                                strTransID = sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 0).Text
                            Else
                                strTransID = strTransID & ", " & sprTransDetails_Sheet1.Cells(icheckedRecords(iRow), 0).Text
                            End If
                        End If
                    End If

                Next
            End If
            If strTransID <> "" Then
                If strTransID <> "" Then
                    ' Called ahead of the dtPAN lookups, and only when at least one ID was
                    ' collected.
                    LoadDeducteeMaster()
                    Dim strPANT As String
                    ' The per-year table name is quoted with square brackets for SQL Server and
                    ' with backticks for MySQL.
                    If blnIsMySql = False Then
                        strPANT = "[TDSForm143_NonSalaryTCSTransaction_" & (strTaxYear) & "]"
                    Else
                        strPANT = "`TDSForm143_NonSalaryTCSTransaction_" & (strTaxYear) & "`"
                    End If
                    strSQL = "Select Id,PAN,PANFlag From " & strPANT & " Where ID In(" & strTransID & ")"
                    Dim dtTransDetail As New DataTable
                    dtTransDetail = Connect.GetTable(strSQL)
                    Dim dtRow As DataRow
                    For iRow = 0 To dtTransDetail.Rows.Count - 1
                        dtRow = dtTransDetail.Rows(iRow)
                        ' PANs absent from dtPAN keep their stored flag. A PAN that is found
                        ' becomes Y when PANVerified parses to 1 and N otherwise, so "0" and empty
                        ' both give N.
                        If dtPAN.Select("PAN='" & dtRow("PAN").ToString & "'").Length > 0 Then
                            dtRow("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & dtRow("PAN").ToString & "'")(0).Item("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' The edited table is passed back together with the same select text it was
                    ' filled from.
                    Connect.UpdateDataSet(strSQL, dtTransDetail)
                End If
            End If
            ' The grid reloads and the success message appears whenever the user answered Yes,
            ' even when no row qualified.
            LoadAllTransaction(False)
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frm143_NonSalaryTCS : UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
#End Region

    Private Sub picHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picHelp.Click
        ' Shows the function-key help form and brings it to the front if it is already open.
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub
End Class
