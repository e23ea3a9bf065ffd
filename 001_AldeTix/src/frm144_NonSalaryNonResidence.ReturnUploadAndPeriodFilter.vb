' Handles part of the 27Q return screen. It opens the BIN lookup page with the TAN filled in,
' checks that the From/To period matches the chosen quarter of the financial year, and fills
' reason and narration cells in the entry grid from stored certificate data. It checks the
' deductor name against the first record of a caret-separated challan file, zips the generated
' return file and opens the online upload form preset for it, and copies responsible-person
' details from the assessee authority table. Quarter checks read the start year from the first
' four characters of lblFY and the end year from the last four, e.g. "2023-2024".
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO
Imports Microsoft.mshtml
Imports TPITTDSTools
Imports HtmlAgilityPack

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub ViewBINDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click


        ' With On Error Resume Next, a missing form or field on the page is skipped silently, and
        ' the cursor reset at the end is still reached.
        On Error Resume Next
        Cursor = Cursors.WaitCursor
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")
        ' Both wait loops pump messages until navigation ends, so the TAN field is looked up only
        ' after the page has fully loaded.
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ' Puts the TAN from the assessee index into the "tan" input of the page's lookup form; the
        ' loops below then wait for any page activity this triggers.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets blnInputDateWrong to False only when the period text exactly matches the full span of
    ''' the selected quarter, then reloads transactions with that flag; changes during form load are
    ''' ignored.
    ''' </summary>
    Private Sub cboDeducteeCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDeducteeCode.SelectedIndexChanged

        If blnFormLoad = True Then Exit Sub

        Dim blnInputDateWrong As Boolean

        Select Case cboQuarter.SelectedIndex
            Case 0
                ' Index 0 means the whole year, so with lblFY "2023-2024" the only accepted period
                ' is 01/04/2023 to 31/03/2024.
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnInputDateWrong = False
                Else
                    blnInputDateWrong = True
                End If
            Case 1
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnInputDateWrong = False
                Else
                    blnInputDateWrong = True
                End If
            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnInputDateWrong = False
                Else
                    blnInputDateWrong = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnInputDateWrong = False
                Else
                    blnInputDateWrong = True
                End If
            ' The fourth quarter is the only one built on the end year, e.g. 01/01/2024 to
            ' 31/03/2024 for "2023-2024".
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnInputDateWrong = False
                Else
                    blnInputDateWrong = True
                End If
        End Select
        LoadAllTransaction(blnInputDateWrong)

    End Sub

    ''' <summary>
    ''' Reads section (5,5), deductee code (1,9) and challan identifier (1,1) from the entry grid.
    ''' It asks GalreRen_TDS for a certificate number and narration for this assessee, form 27Q and
    ''' year, then writes the reason text and the narration into the grid.
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()

        Dim strCertificateNo As String = ""
        Dim strDLCNarration As String = ""
        Dim strSection, strDeducteeCode As String
        Dim strChalanIdenificationNumber As String = ""

        strSection = Trim(sprEntry_Sheet1.Cells(5, 5).Text)
        strDeducteeCode = Trim(sprEntry_Sheet1.Cells(1, 9).Text)
        strChalanIdenificationNumber = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Both section and deductee code must be present, otherwise the grid is left unchanged.
        If strSection = "" Or strDeducteeCode = "" Then Exit Sub

        If strDeducteeCode <> "" Then
            ' Only the first three characters of the deductee code are sent to the lookup, e.g.
            ' "ABCDEF" becomes "ABC".
            strDeducteeCode = Microsoft.VisualBasic.Left(strDeducteeCode, 3)
        End If

        GalreRen_TDS.GetReasonCertificate(Val(lblAssesseeNo.Text), strChalanIdenificationNumber, "27Q", lblFY.Text, strSection, strDeducteeCode, strCertificateNo, strDLCNarration)

        If strCertificateNo <> "" Then
            ' The first letter of the certificate number picks the reason text for cell (2,3); any
            ' other letter leaves that cell as it was.
            Select Case Microsoft.VisualBasic.Left(strCertificateNo, 1)
                Case "A"
                    sprEntry_Sheet1.Cells(2, 3).Text = "A-In case of lower deduction or no deduction on account of certificate under section 197"
                Case "B"
                    sprEntry_Sheet1.Cells(2, 3).Text = "B-In case of no deduction on account of declaration under section 197A"
                Case "C"
                    sprEntry_Sheet1.Cells(2, 3).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                Case "T"
                    sprEntry_Sheet1.Cells(2, 3).Text = "S-For software acquired under section 195 (Notification 21/2012)"
            End Select
        End If
        ' An empty narration leaves cell (3,3) untouched, so earlier text is kept.
        If strDLCNarration <> "" Then
            sprEntry_Sheet1.Cells(3, 3).Text = strDLCNarration
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the masked text parses as a date, which avoids a CDate error on a half-typed
    ''' mask. If the date falls outside the selected quarter's bounds it warns and returns focus,
    ''' but it does not clear the value.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(sender As Object, e As EventArgs) Handles mskPeriodFrom.LostFocus

        If IsDate(mskPeriodFrom.Text) = True Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    ' The bounds are built as day/month/year strings and converted with CDate,
                    ' which parses them using the current culture.
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Applies the same quarter-bound check to the To date, using the same bounds per quarter index
    ''' as the From date check.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(sender As Object, e As EventArgs) Handles mskPeriodTo.LostFocus

        If IsDate(mskPeriodTo.Text) = True Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
            End Select
        End If

    End Sub


    Private Sub btnViewData_Click(sender As Object, e As EventArgs) Handles btnViewData.Click
        ' Always passes True, unlike the deductee-code handler, which works the flag out from the
        ' period.
        LoadAllTransaction(True)
    End Sub

    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        ' Hands the click to the main MDI window's report menu handler.
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    Private Sub btnReports_MouseHover(sender As Object, e As EventArgs) Handles btnReports.MouseHover
        ' On hover the button takes the Image of frmAssesseeIndex.btnImage, and on leave it takes
        ' that control's BackgroundImage, giving a two-state look.
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(sender As Object, e As EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Only the first line of strCSIFile is examined, because the loop always ends after one pass.
    ''' Its third caret-separated field is taken as the deductor name for the TAN. Any error, such
    ''' as a missing file or a line with fewer than three fields, is skipped by On Error Resume
    ''' Next.
    ''' </summary>
    Private Sub CheckTANName(strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        On Error Resume Next

        Dim FS As StreamReader
        Dim strLineString As String = ""
        Dim strStategyArray() As String
        Dim strDeductorNameAsperTAN As String

        If strCSIFile = "" Then Exit Sub

        FS = File.OpenText(strCSIFile)

        strLineString = ""
        ReDim strStategyArray(100)
        Do While Not FS.EndOfStream
            strLineString = FS.ReadLine()
            If strLineString <> "" Then
                strStategyArray = Split(strLineString, "^")
                ' Comparison is made in upper case, so "abc ltd" in the form matches "ABC LTD" in
                ' the file.
                strDeductorNameAsperTAN = strStategyArray(2).ToString().ToUpper()

                ' On a mismatch the user is asked only before FVU generation; when
                ' blnAfterFVUGeneration is True the form name is left unchanged.
                If txtDeductorName.Text.ToUpper() <> strDeductorNameAsperTAN And strDeductorNameAsperTAN <> "" Then

                    'Deductor Name as per TAN given in Form (i.e. ‘xxxxxxxx’ ) is not matching with Name as per TAN in Challan File (i.e. ‘xxxxxxxx’ ). 


                    If blnAfterFVUGeneration = False Then
                        If MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strDeductorNameAsperTAN & "'" & vbNewLine & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strDeductorNameAsperTAN
                        End If
                    End If
                ElseIf strDeductorNameAsperTAN <> "" Then
                    txtDeductorName.Text = strDeductorNameAsperTAN
                End If
            End If
            Exit Do
        Loop

        FS.Close()

    End Sub

    ''' <summary>
    ''' Builds the zip of the return file first, then opens the upload form preset to form 27Q, this
    ''' quarter and the short year. For example, "2023-2024" becomes "2023-24" through the
    ''' replacement of "-20".
    ''' </summary>
    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")

    End Sub

    ''' <summary>
    ''' Works the same as the upload picture: it rebuilds the zip if needed and opens the same
    ''' preset upload form.
    ''' </summary>
    Private Sub picViewReturn_Click(sender As Object, e As EventArgs) Handles picViewReturn.Click
        GenerateZIPFile()
        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()
        frmOnlineUpload.cboFormName.Text = "27Q"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")

    End Sub

    ''' <summary>
    ''' Zips the return file named in strOutFilePath into a same-named .zip beside it. This happens
    ''' only when the file named from TAN, "_144_", quarter and year exists under str27APath;
    ''' otherwise FVU error validation runs. Every path ends with timFVUZip disabled.
    ''' </summary>
    Private Sub GenerateZIPFile()
        Dim str271Name As String = ""
        Dim strInFilePath As String
        Dim intByte As Integer

        ' With lblFY "2023-2024" and quarter "Q1", the name becomes "<TAN>_144_Q1_202324.pdf".
        str271Name = frmAssesseeIndex.txtTAN.Text & "_144_" & cboQuarter.Text & "_" & Microsoft.VisualBasic.Left(lblFY.Text, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & ".pdf"


        ' Dir with the Directory attribute returns a non-empty name when either a file or a folder
        ' with that path exists.
        If Dir(str27APath & str271Name, FileAttribute.Directory) <> "" Then
            ' A path that starts with three backslashes is cut back to the two-backslash network
            ' form before it is opened.
            If strOutFilePath.StartsWith("\\\") Then strOutFilePath = "\\" & strOutFilePath.TrimStart("\"c)
            ' Open file for reading binary data.
            Dim MyFile As New FileInfo(strOutFilePath)
            ' A VB array declared with upper bound Length holds Length+1 bytes, so the whole file
            ' fits in the buffer.
            Dim strByteData(CInt(MyFile.Length)) As Byte

            ' The whole path is upper-cased before the extension swap, so "c:\r\a.fvu" becomes
            ' "C:\R\A.zip".
            strInFilePath = strOutFilePath.ToUpper().Replace(".FVU", ".zip")

            ' An existing zip not older than the return file is not rebuilt, and in that case the
            ' timer is stopped.
            If File.Exists(strInFilePath) = True AndAlso File.GetLastWriteTime(strInFilePath) >= File.GetLastWriteTime(strOutFilePath) Then
                timFVUZip.Enabled = False
                Exit Sub
            End If

            Dim fsInput As New System.IO.FileStream(strOutFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            Dim fsOut As New System.IO.FileStream(strInFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim zipStream As New ZipOutputStream(fsOut)
            ' The zip entry keeps only the file name, not its folders.
            Dim objZipEntry As New ZipEntry(Path.GetFileName(strOutFilePath))

            zipStream.PutNextEntry(objZipEntry)
            intByte = fsInput.Read(strByteData, 0, strByteData.Length)
            zipStream.Write(strByteData, 0, intByte)
            ' Closing the zip stream first writes the archive's closing records, and only then is
            ' the underlying file stream closed.
            zipStream.Close()
            fsOut.Close()
            fsInput.Close()
            timFVUZip.Enabled = False
            ' After a new zip is written, the F10 button handler is run with no sender or event
            ' arguments.
            btnF10_Click(Nothing, Nothing)
        Else
            ' When the expected file is absent, FVU error validation runs instead, and no zip is
            ' made.
            FVUErrorValidation()
            timFVUZip.Enabled = False
        End If


    End Sub

    Private Sub chkDeducteeListWithHiddenDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles chkDeducteeListWithHiddenDeductee.CheckedChanged

        ' Reloads the deductee master list each time the show-hidden option is toggled.
        LoadDeducteeMaster()

    End Sub

    Private Sub txtDeducteePAN_TextChanged(sender As Object, e As EventArgs) Handles txtDeducteePAN.TextChanged

    End Sub

    Private Sub btnFillFromAssesseeIndex_Click(sender As Object, e As EventArgs) Handles btnFillFromAssesseeIndex.Click
        FillFromAssesseeIndex()
    End Sub

    ''' <summary>
    ''' Copies the responsible-person, ministry and account-officer fields from the first
    ''' TDS_TDSAuthority row for this assessee into the form. Null columns become empty text, and
    ''' the STD code is always set to "91".
    ''' </summary>
    Private Sub FillFromAssesseeIndex()
        Dim strSQLQuery As String = ""
        ' The assessee number goes through Val and CLng, so only a number is placed in the query
        ' text.
        strSQLQuery = "Select * From TDS_TDSAuthority Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text))
        Dim rsTDSAuth As DataTable = Connect.GetTable(strSQLQuery)
        Dim indexRow As Integer = 0
        ' With no matching row, nothing is changed and no message is shown.
        If rsTDSAuth.Rows.Count > 0 Then
            txtPRName.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRName")), "", rsTDSAuth.Rows(indexRow)("PRName")).ToString()
            txtPRPAN.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRPAN")), "", rsTDSAuth.Rows(indexRow)("PRPAN")).ToString()
            txtPRDesignation.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRDesignation")), "", rsTDSAuth.Rows(indexRow)("PRDesignation")).ToString()
            txtPRFlat.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRFlat")), "", rsTDSAuth.Rows(indexRow)("PRFlat")).ToString()
            txtPRPremise.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRPremises")), "", rsTDSAuth.Rows(indexRow)("PRPremises")).ToString()
            txtPRRoad.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRRoad")), "", rsTDSAuth.Rows(indexRow)("PRRoad")).ToString()
            txtPRArea.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRArea")), "", rsTDSAuth.Rows(indexRow)("PRArea")).ToString()
            txtPRTown.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRCity")), "", rsTDSAuth.Rows(indexRow)("PRCity")).ToString()
            txtPRPIN.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRPin")), "", rsTDSAuth.Rows(indexRow)("PRPin")).ToString()
            cboPRState.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRState")), "", rsTDSAuth.Rows(indexRow)("PRState")).ToString()
            txtPRSTD.Text = "91"
            txtPRPhone.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PRMobileNo")), "", rsTDSAuth.Rows(indexRow)("PRMobileNo")).ToString()
            txtPREmail.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("PREmailID")), "", rsTDSAuth.Rows(indexRow)("PREmailID")).ToString()
            txtAIN.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("AccountOfficerIDNo")), "", rsTDSAuth.Rows(indexRow)("AccountOfficerIDNo")).ToString()
            cboMinistry.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("MinistryType")), "", rsTDSAuth.Rows(indexRow)("MinistryType")).ToString()
            txtMinistryOther.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("MinistryOtherName")), "", rsTDSAuth.Rows(indexRow)("MinistryOtherName")).ToString()
            cboMinistryState.Text = IIf(IsDBNull(rsTDSAuth.Rows(indexRow)("StateName")), "", rsTDSAuth.Rows(indexRow)("StateName")).ToString()
            ShowMessage("Data fill secessfully from Assessee Index.")
        End If
    End Sub


    Private Sub EPaymentWebbrowserToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub DownloadChallanFileUsingChromeToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Hands the challan download to DownLoadCINFileFromChrome.
        DownLoadCINFileFromChrome()
    End Sub
End Class
