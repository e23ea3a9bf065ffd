' Supports the salary TDS return by zipping the generated FVU file, opening the online upload and
' DSC screens, automating challan download and e-payment in a browser, and refreshing PAN
' verification flags. The upload and view buttons call GenerateZIPFile first and then open
' frmOnlineUpload preset to 24Q; the timFVUZip timer also calls that routine and keeps ticking
' until the routine turns it off. Both browser routines default strWebbrowser to "Chrome", build a
' DriverForAutomation, fill page fields from this form's controls and challan grid, and dispose
' the driver. The PAN flag menu gathers transaction IDs from the grid, rereads those rows, sets
' PANFlag from dtPAN and writes them back before reloading.
Imports System.IO
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.PhantomJS
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO.Compression

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the zip before showing the upload form, then presets form 24Q, the quarter and the
    ''' FY; removing "-20" turns a label like YYYY-20YY into YYYY-YY.
    ''' </summary>
    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "24Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    ''' <summary>
    ''' Runs exactly the same steps and presets as the upload handler.
    ''' </summary>
    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "24Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

    ''' <summary>
    ''' Opens the 194C form with the zip-upload option chosen, the TAN as user id and the
    ''' responsible person's PAN; the wait cursor shows only while these fields are set.
    ''' </summary>
    Private Sub picDSCUtility_Click(sender As Object, e As EventArgs) Handles picDSCUtility.Click
        Me.Cursor = Cursors.WaitCursor
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Zips strOutFilePath only when the matching PDF exists in str27APath; otherwise it runs
    ''' FVUErrorValidation. Both branches turn the timer off, except the early exit when the zip is
    ''' already there.
    ''' </summary>
    Private Sub GenerateZIPFile()
        Dim str934FileName As String
        ' The name joins TAN, "_138_", quarter, the first four characters of lblFY and its last
        ' two, so TAN T, quarter Q1 and label YYYY-20yy give T_138_Q1_YYYYyy.pdf.
        str934FileName = frmAssesseeIndex.txtTAN.Text & "_138_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"
        ' Dir with the Directory attribute returns the name when a file or folder matches and ""
        ' when nothing does.
        If Dir(str27APath & str934FileName, FileAttribute.Directory) <> "" Then
            ' A path that starts with three backslashes is cut back to the two-backslash network
            ' form before the file is opened.
            If strOutFilePath.StartsWith("\\\") Then strOutFilePath = "\\" & strOutFilePath.TrimStart("\"c)
            Dim NumBytes As Integer
            Dim fin As New System.IO.FileInfo(strOutFilePath)
            Dim bytes(fin.Length) As Byte
            Dim srcFileName, destFileName As String
            srcFileName = strOutFilePath
            ' The whole path is uppercased before the replace, so a ".fvu" extension in any case
            ' matches ".FVU"; the zip sits beside the source under an uppercased path.
            destFileName = strOutFilePath.ToUpper.Replace(".FVU", ".zip")
            ' When the zip already exists the routine returns at once, so the timer stays on and
            ' F10 is not triggered again.
            If System.IO.File.Exists(destFileName) Then Exit Sub
            ' Nested Try/Finally blocks close both streams even when reading or zipping throws.
            Dim FsIn As New System.IO.FileStream(srcFileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
            Dim FsOut As New System.IO.FileStream(destFileName, IO.FileMode.Create, IO.FileAccess.Write)
            Try
            Dim objZip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(FsOut)
            ' The entry holds only the file name, so the archive has no folder path in it.
            Dim objEntry As New ICSharpCode.SharpZipLib.Zip.ZipEntry(IO.Path.GetFileName(srcFileName))
            objZip.PutNextEntry(objEntry)
            ' The whole file is read in one call, and only the count actually read is written to
            ' the entry.
            NumBytes = FsIn.Read(bytes, 0, bytes.Length)
            objZip.Write(bytes, 0, NumBytes)
            ' Closing the zip stream writes the end of the archive; the output stream is then
            ' closed in the Finally.
            objZip.Close()
            Finally
            FsOut.Close()
            End Try
            Finally
            FsIn.Close()
            End Try
            ' The timer is stopped before the F10 handler runs, so that handler is not started
            ' again by a later tick.
            timFVUZip.Enabled = False
            btnF10_Click(Nothing, Nothing)
        Else
            ' With no PDF yet, validation errors are shown instead and the timer is stopped.
            FVUErrorValidation()
            timFVUZip.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Toggling the hidden-deductee option reloads the deductee master so the list matches the box.
    ''' </summary>
    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged
        LoadDeducteeMaster()
    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub

    ''' <summary>
    ''' Fills the responsible-person and ministry fields from the first TDS_TDSAuthority row for
    ''' this assessee; Val makes a non-numeric assessee label 0. Null columns become "", and when no
    ''' row is found nothing changes and no message appears.
    ''' </summary>
    Private Sub FillFromAssesseeIndex()
        Dim strSql As String = ""
        strSql = "Select * From TDS_TDSAuthority Where AssesseeNo =" & Val(lblAssesseeNo.Text)
        Dim dtDeductordets As DataTable = GetTable(strSql)
        Dim i = 0

        If dtDeductordets.Rows.Count > 0 Then
            txtPRName.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRName")), "", dtDeductordets.Rows(i)("PRName")).ToString
            txtPRPAN.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRPAN")), "", dtDeductordets.Rows(i)("PRPAN")).ToString
            txtPRDesignation.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRDesignation")), "", dtDeductordets.Rows(i)("PRDesignation")).ToString
            txtPRFlat.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRFlat")), "", dtDeductordets.Rows(i)("PRFlat")).ToString
            txtPRPremise.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRPremises")), "", dtDeductordets.Rows(i)("PRPremises")).ToString
            txtPRRoad.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRRoad")), "", dtDeductordets.Rows(i)("PRRoad")).ToString
            txtPRArea.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRArea")), "", dtDeductordets.Rows(i)("PRArea")).ToString
            txtPRTown.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRCity")), "", dtDeductordets.Rows(i)("PRCity")).ToString
            txtPRPIN.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRPin")), "", dtDeductordets.Rows(i)("PRPin")).ToString
            cboPRState.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRState")), "", dtDeductordets.Rows(i)("PRState")).ToString
            ' The STD field is always set to "91" and is never read from the table.
            txtPRSTD.Text = "91"
            txtPRPhone.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PRMobileNo")), "", dtDeductordets.Rows(i)("PRMobileNo")).ToString
            txtPREmail.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("PREmailID")), "", dtDeductordets.Rows(i)("PREmailID")).ToString
            txtAIN.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("AccountOfficerIDNo")), "", dtDeductordets.Rows(i)("AccountOfficerIDNo")).ToString
            cboMinistry.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("MinistryType")), "", dtDeductordets.Rows(i)("MinistryType")).ToString
            txtMinistryOther.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("MinistryOtherName")), "", dtDeductordets.Rows(i)("MinistryOtherName")).ToString
            cboMinistryState.Text = IIf(IsDBNull(dtDeductordets.Rows(i)("StateName")), "", dtDeductordets.Rows(i)("StateName")).ToString

            ShowMessage("Data fill secessfully from Assessee Index.")
        End If
    End Sub

    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub DownloadChallanFIleUsingChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)

        DownLoadCINFileFromChrome()

    End Sub
    ''' <summary>
    ''' Opens the challan status page, submits each "form4" element, works out a date window from
    ''' the challan grid, fills TAN and dates, and clicks the download button.
    ''' </summary>
    Private Sub DownLoadCINFileFromChrome()
        ' Any failing browser step jumps to the error handler, which reports it.
        On Error GoTo Err_Handler
        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"
        End If
        Dim driver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        driver.Navigate("https://tin.tin.nsdl.com/oltas/index.html")

        Dim elem As IWebElement
        For Each elem In driver.getListofElementsbyIdOrName("form4")
            elem.Submit()
        Next

        Dim i As Integer
        Dim dteStartDate As Date
        ' The start defaults to 1 April of the FY's first year; it is replaced once any dated
        ' challan is found.
        dteStartDate = "01/04/" + Microsoft.VisualBasic.Left(lblFY.Text, 4)
        Dim dteEndDate As Date
        dteEndDate = Date.Today

        ' k is one more than the number of dated challans seen, so k = 1 means none have been
        ' found yet.
        Dim k = 1

        ' Column 14 holds the challan date; for revised returns a row counts only when column 2 is
        ' not empty.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

            Dim dteTDSSDate As Date
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                        dteTDSSDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                        ' The first dated challan resets the start to one year before the end;
                        ' each later date then widens the window. A challan dated 14 months ago
                        ' moves the start back to it, and one dated after today moves the end
                        ' forward.
                        If k = 1 Then
                            dteStartDate = dteEndDate.AddYears(-1)
                        End If
                        If dteTDSSDate > dteEndDate Then
                            dteEndDate = dteTDSSDate

                        End If
                        If dteStartDate > dteTDSSDate Then
                            dteStartDate = dteTDSSDate

                        End If
                        k += 1
                    End If
                End If
            Else
                ' Same date handling as the revised branch, but without the column 2 check.
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) = True Then
                    dteTDSSDate = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                    If k = 1 Then
                        dteStartDate = dteEndDate.AddYears(-1)
                    End If
                    If dteTDSSDate > dteEndDate Then
                        dteEndDate = dteTDSSDate

                    End If
                    If dteStartDate > dteTDSSDate Then
                        dteStartDate = dteTDSSDate

                    End If
                    k += 1
                End If
            End If
        Next

        ' The search window ends on the later of today and the latest challan date, and starts
        ' at the start date worked out above (one year before the end when no challan is dated).
        Dim dtFrom As String = If(k = 1, dteEndDate.AddYears(-1), dteStartDate).ToString("dd/MM/yyyy")
        Dim dtTo As String = dteEndDate.ToString("dd/MM/yyyy")

        driver.PerformsendKeysByName("TAN_NO", frmAssesseeIndex.txtTAN.Text)

        ' The dd/MM/yyyy strings are sliced by position: "05/07/YYYY" gives day "05", month "07"
        ' for the dropdown value, and year "YYYY".
        driver.PerformsendKeysByName("TAN_FROM_DT_DD", Microsoft.VisualBasic.Left(dtFrom, 2))
        driver.PerformsendKeysByName("TAN_FROM_DT_YY", Microsoft.VisualBasic.Right(dtFrom, 4))
        driver.PerformDropdownselectByValueByName("TAN_FROM_DT_MM", Microsoft.VisualBasic.Mid(dtFrom, 4, 2))

        driver.PerformsendKeysByName("TAN_TO_DT_DD", Microsoft.VisualBasic.Left(dtTo, 2))
        driver.PerformsendKeysByName("TAN_TO_DT_YY", Microsoft.VisualBasic.Right(dtTo, 4))
        driver.PerformDropdownselectByValueByName("TAN_TO_DT_MM", Microsoft.VisualBasic.Mid(dtTo, 4, 2))

        driver.PerformButtonClickByName("DOWLOADFILE")

        ' On success the driver is disposed here; the error path disposes it in the handler and
        ' resumes at L0 to leave.
        driver.DisposeForDriver(strWebbrowser)
L0:
        Exit Sub
Err_Handler:
        ' The driver is checked for Nothing so the handler still works when creating it was what
        ' failed.
        If driver IsNot Nothing Then driver.DisposeForDriver(strWebbrowser)
        MsgBox("frm138_SalaryTDSComputation- DownLoadCINFileFromChrome() : " & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub EPaymentChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EpaymentByChrome()
    End Sub
    ''' <summary>
    ''' Fills the e-payment challan page from the active challan row and the deductor's address; the
    ''' Finally disposes the driver once the fields are filled, and also on error.
    ''' </summary>
    Public Sub EpaymentByChrome()
        If strWebbrowser = "" Then
            strWebbrowser = "Chrome"
        End If
        Dim driver As DriverForAutomation = New DriverForAutomation(strWebbrowser)
        Try
        driver.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        ' Runs the page's own sendRequest function with 281 before any field is filled.
        driver.PerformScript("sendRequest(281)")

        Dim strGST As String = ""

        ' Minor head comes from column 15: text starting "200" picks 200, "400" picks 400, and
        ' anything else falls back to 200.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("200") Then
            driver.PerformXPath("//input[@name='MinorHead'][@value='200']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 15).Text.ToString.StartsWith("400") Then
            driver.PerformXPath("//input[@name='MinorHead'][@value='400']")
        Else
            driver.PerformXPath("//input[@name='MinorHead'][@value='200']")
        End If

        ' Major head comes from column 18: "020" picks 0020, "021" picks 0021, and anything else
        ' falls back to 0021.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            driver.PerformXPath("//input[@name='MajorHead'][@value='0020']")
        ElseIf sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("021") Then
            driver.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        Else
            driver.PerformXPath("//input[@name='MajorHead'][@value='0021']")
        End If

        driver.PerformsendKeysByName("Add_Line1", txtFlatNo.Text)
        driver.PerformsendKeysByName("Add_Line2", txtPremise.Text)
        driver.PerformsendKeysByName("Add_Line3", txtRoad.Text)
        driver.PerformsendKeysByName("Add_Line4", txtArea.Text)
        driver.PerformsendKeysByName("Add_Line5", txtCity.Text)
        driver.PerformsendKeysByName("Add_PIN", txtPIN.Text)
        ' Each element matched by "Add_State" gets the option whose visible text equals cboState.
        Dim options As IList(Of IWebElement) = driver.getListofElementsbyIdOrName("Add_State")
        For Each option1 As IWebElement In options
            driver.PerformDropdownUsingWebElement(option1, cboState.Text, "Text")
        Next

        options = driver.getListofElementsbyIdOrName("AssessYear")
        For Each option1 As IWebElement In options
            ' The assessment year joins the label's last four characters with its last two digits
            ' plus one, so a label ending in YYYY with last two digits yy gives YYYY-(yy+1).
            driver.PerformDropdownUsingWebElement(option1, Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 2) + 1), "Text")
        Next
        driver.PerformsendKeysByName("TAN", frmAssesseeIndex.txtTAN.Text)
        driver.PerformsendKeysByName("Add_EMAIL", txtEmail.Text)
        driver.PerformsendKeysByName("Add_MOBILE", frmAssesseeIndex.txtMobile1.Text)
        ' The nature-of-payment text in column 3 is converted by EncodeNatureOfPayment before it
        ' is typed.
        driver.PerformsendKeysByName("NaturePayment", EncodeNatureOfPayment(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.ToString()))

        Finally
        driver.DisposeForDriver(strWebbrowser)
        End Try

    End Sub
    ''' <summary>
    ''' Errors are ignored so the timer keeps calling the zip routine until that routine turns it
    ''' off.
    ''' </summary>
    Private Sub timFVUZip_Tick(sender As Object, e As EventArgs) Handles timFVUZip.Tick
        On Error Resume Next
        GenerateZIPFile()
    End Sub

    ''' <summary>
    ''' Needs a quarter and a return type. Rows qualify when column 5 is not "Y" and column 4 holds
    ''' a PAN other than "", PANINVALID, PANAPPLIED or PANNOTAVBL; revised returns also need "Add"
    ''' in column 1. Their Val'd IDs are joined with commas, as in "12, 15".
    ''' </summary>
    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strIDs As String
        Dim strSql As String
        Dim sprfilter As FarPoint.Win.Spread.HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, FarPoint.Win.Spread.HideRowFilter)
        ' When the filter returns Nothing, every non-empty row is scanned; otherwise only the rows
        ' it returns are scanned.
        Dim InRows As Integer() = sprfilter.GetIntersectedFilteredInRows()
        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            strIDs = ""
            If InRows Is Nothing Then
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" And sprTransDetails_Sheet1.Cells(i, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "" Then
                            If strIDs = "" Then
                                strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            Else
                                strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(i, 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(i, 4).Text <> "" Then
                            If strIDs = "" Then
                                strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            Else
                                strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(i, 0).Text))
                            End If
                        End If
                    End If
                Next
            Else
                For i = 0 To InRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(InRows(i), 1).Text = "Add" And sprTransDetails_Sheet1.Cells(InRows(i), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "" Then
                            If strIDs = "" Then
                                strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(InRows(i), 0).Text))
                            Else
                                strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(InRows(i), 0).Text))
                            End If
                        End If
                    Else
                        If sprTransDetails_Sheet1.Cells(InRows(i), 5).Text <> "Y" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANINVALID" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANAPPLIED" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "PANNOTAVBL" And sprTransDetails_Sheet1.Cells(InRows(i), 4).Text <> "" Then
                            If strIDs = "" Then
                                strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(InRows(i), 0).Text))
                            Else
                                strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(InRows(i), 0).Text))
                            End If
                        End If
                    End If
                Next
            End If
            If strIDs <> "" Then
                If strIDs <> "" Then
                    ' The deductee master is reloaded before the lookup against dtPAN below.
                    LoadDeducteeMaster()
                    Dim tblNme As String
                    ' Each tax year has its own transaction table; the name is bracketed unless
                    ' the MySQL flag is set.
                    If blnIsMySql = False Then
                        tblNme = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                    Else
                        tblNme = "TDSForm138_SalaryTDSTransaction_" & strTaxYear & ""
                    End If


                    strSql = "Select Id,PAN,PANFlag From " & tblNme & " Where ID In(" & strIDs & ")"

                    Dim da As New SqlClient.SqlDataAdapter(strSql, cnTPTDS)
                    Dim dt As New DataTable
                    da.Fill(dt)
                    For i = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = dt.Rows(i)
                        ' A PAN found in dtPAN gets "Y" when its first match has PANVerified equal
                        ' to 1 and "N" otherwise; a PAN not found keeps its flag.
                        If dtPAN.Select("PAN='" & dr("PAN").ToString & "'").Length > 0 Then
                            dr("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & dr("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next

                    ' The changed rows are saved through UpdateDataSet, using the same select text
                    ' that loaded them.
                    UpdateDataSet(strSql, dt)
                End If
            End If
            ' Transactions are reloaded and success is reported even when no row qualified.
            LoadAllTransaction(False)

            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
    End Sub

    Private Sub picHelp_Click(sender As Object, e As EventArgs) Handles picHelp.Click
        frmFunctionKey.Show()
        frmFunctionKey.BringToFront()
    End Sub

    ''' <summary>
    ''' clsITD works out the date range from the challan grid for this return type and FY with
    ''' "SalCorp", then logs in with the TAN and the saved e-filing password.
    ''' </summary>
    Private Sub mnuDownloadChallanFilefromDIT_Click(sender As Object, e As EventArgs) Handles mnuDownloadChallanFilefromDIT.Click

        Dim objITD As New clsITD

        Dim arrdate() As String = objITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "SalCorp")
        objITD.loginITD("24QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, arrdate)

    End Sub
End Class
