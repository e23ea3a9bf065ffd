' Loads a saved TDS challan into this form, builds the nature-of-payment drop-down, and fills a
' Crystal Reports challan for preview. LoadChallan reads one TDS_Challan row by lblChallanID into
' the controls. FillNatureOfPayment ticks grid rows against the assessee's custom list and lists
' them in cboNatureOfPayment. btnPreview_Click replaces the shared Report.ReportToView with a
' freshly loaded document and then calls Populate281, which copies control values into named
' report text objects, including the total split into place-value words. Margin edits flagged by
' blnMarginChange are stored before the report is built.
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error shows a message box and exits, leaving the drop-down filled only as far as the
    ''' loop got.
    ''' </summary>
    Private Sub FillNatureOfPayment()
        On Error GoTo Err_Resume

        Dim rsTemp As DataTable
        Dim strSQL As String
        Dim intCount As Integer
        Dim I As Short

        ' lblAssesseeNo.Text is concatenated without quotes, so it must hold a plain number for
        ' the query to run.
        strSQL = "Select * From TDS_ChallanCustomList Where AssesseeNo=" & lblAssesseeNo.Text
        rsTemp = Connect.GetTable(strSQL)

        cboNatureOfPayment.MaxDropDownItems = 10

        ' A grid row is ticked in column 0 only when the last four characters of its trimmed
        ' column 1 text equal some SectionCode in the custom list, e.g. text ending "ABCD" is
        ' ticked if a list row has SectionCode "ABCD".
        For intCount = 0 To sprList_Sheet1.NonEmptyRowCount - 1
            If Not rsTemp.Select("SectionCode='" & Microsoft.VisualBasic.Right(sprList_Sheet1.Cells(intCount, 1).Text.Trim, 4) & "'").Length > 0 Then
                sprList_Sheet1.Cells(intCount, 0).Value = False
            Else
                sprList_Sheet1.Cells(intCount, 0).Value = True
            End If
        Next

        ' With an empty custom list, the loop above unticked every row. So instead of showing an
        ' empty drop-down, every grid row is offered and Select All is cleared.
        If rsTemp.Rows.Count = 0 Then
            chkSelectALL.Checked = False
            cboNatureOfPayment.Items.Clear()
            For I = 0 To CShort(sprList_Sheet1.NonEmptyRowCount - 1)
                cboNatureOfPayment.Items.Add(sprList_Sheet1.Cells(I, 1).Text)
            Next
        Else
            cboNatureOfPayment.Items.Clear()
            ' With a non-empty list, only ticked rows are offered, in grid order.
            For I = 0 To CShort(sprList_Sheet1.NonEmptyRowCount - 1)
                If sprList_Sheet1.Cells(I, 0).Value = True Then
                    cboNatureOfPayment.Items.Add(sprList_Sheet1.Cells(I, 1).Text)
                End If
            Next
        End If


Err_Handler:
        Exit Sub
' Reports the error, then resumes at Err_Handler so the method exits normally.
Err_Resume:
        MsgBox("Error at frmChallan281 : FillNatureOfPayment" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Report.ReportToView must already be loaded, because every field is written into it. On Error
    ''' Resume Next means a failing statement, such as a missing object name or a short string, is
    ''' skipped and the remaining fields are still filled.
    ''' </summary>
    Private Sub Populate281()
        On Error Resume Next

        Dim strAddress As String

        Dim lngMainPart As Long
        Dim intUnderPart As Long
        Dim strAmtToWords As String

        Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)

        ' The character ChrW(252) written into a box field marks that box. The company and
        ' non-company options also set the matching "on account of" wording.
        If radCompany.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtCompanies", ChrW(252))
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")
        End If

        If radNonCompany.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txtNonCompanies", ChrW(252))
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If

        Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)

        Report.SetCrText(Report.ReportToView, "txtTAN", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtAssYear", cboAY.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)

        ' This is a string comparison, so year text that sorts at or after "2019-2020", such as
        ' "2020-2021", gets the Health & Education Cess label; earlier years keep the report's own
        ' text.
        If cboAY.Text >= "2019-2020" Then
            Report.SetCrText(Report.ReportToView, "txtCess", "Health & Education Cess")
        End If

        Report.SetCrText(Report.ReportToView, "txtName", txtName.Text)
        strAddress = txtAddress1.Text
        If strAddress = "" Then
            strAddress = txtAddress2.Text
        Else
            If txtAddress2.Text <> "" Then strAddress = strAddress & ", " & txtAddress2.Text
        End If
        If strAddress = "" Then
            strAddress = txtAddress3.Text
        Else
            If txtAddress3.Text <> "" Then strAddress = strAddress & ", " & txtAddress3.Text
        End If
        If strAddress = "" Then
            strAddress = txtAddress4.Text
        Else
            If txtAddress4.Text <> "" Then strAddress = strAddress & ", " & txtAddress4.Text
        End If
        If strAddress = "" Then
            strAddress = txtAddress5.Text
        Else
            If txtAddress5.Text <> "" Then strAddress = strAddress & ", " & txtAddress5.Text
        End If
        ' The pin is always appended after a hyphen, so strAddress is never empty from here on,
        ' and a non-empty state is added after ", ". For example, lines "A", "", "B", pin "123456"
        ' and state "X" give "A, B-123456, X".
        strAddress = strAddress & "-" & txtPin.Text
        If strAddress = "" Then
            strAddress = cboState.Text
        Else
            If cboState.Text <> "" Then strAddress = strAddress & ", " & cboState.Text
        End If
        Report.SetCrText(Report.ReportToView, "txtAddress1", strAddress)

        Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)
        If cboNatureOfPayment.Text <> "" Then
            ' For entries starting "94I", only the ten characters from zero-based index 7 are
            ' printed. Text shorter than 17 characters raises an error that Resume Next skips,
            ' leaving txtCode unset.
            If cboNatureOfPayment.Text.StartsWith("94I") Then
                Report.SetCrText(Report.ReportToView, "txtCode", cboNatureOfPayment.Text.Substring(7, 10))
            Else
                Report.SetCrText(Report.ReportToView, "txtCode", cboNatureOfPayment.Text)
            End If
        End If
        ' Ticking Hide Barcode leaves both TAN barcode fields with the report's own content.
        If chkHideBarcode.Checked = False Then
            Report.SetCrText(Report.ReportToView, "txtTANBarCode", txtTAN.Text)
            Report.SetCrText(Report.ReportToView, "txtBCTAN", txtTAN.Text)
        End If


        ' radTaxPayer marks the 200 box and radRegularAssessment marks the 400 box, which matches
        ' the MinorHead "200" test in LoadChallan.
        If radTaxPayer.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txttds200", ChrW(252))
        End If
        If radRegularAssessment.Checked = True Then
            Report.SetCrText(Report.ReportToView, "txttds400", ChrW(252))
        End If
        Report.SetCrText(Report.ReportToView, "txtIncomeTax", txtIncomeTax.Text)
        Report.SetCrText(Report.ReportToView, "txtFees", txtFees.Text)
        Report.SetCrText(Report.ReportToView, "txtSC", txtSurcharge.Text)
        Report.SetCrText(Report.ReportToView, "txtEduCess", txtEduCess.Text)
        Report.SetCrText(Report.ReportToView, "txtInterest", txtInterest.Text)
        Report.SetCrText(Report.ReportToView, "txtPenalty", txtPenalty.Text)
        Report.SetCrText(Report.ReportToView, "txtOthers", txtOther.Text)
        Report.SetCrText(Report.ReportToView, "txtTotal", txtTotal.Text)

        ' The total is split into Indian place values by repeated division and subtraction. For
        ' example, 12345678 gives crores 1, then 2345678 gives lakhs 23, then 45678 gives thousand
        ' 45, then 678 gives hundred 6, ten 7 and unit 8.
        If Val(txtTotal.Text) > 0 Then
            'CR  stands for Crores , if present on challan
            lngMainPart = CLng(Val(txtTotal.Text))
            intUnderPart = Int(lngMainPart / 10000000)
            If intUnderPart > 0 Then
                strAmtToWords = GalreRen_TDS.AmtPartToWords(intUnderPart)
                ' When the words contain a space, the text before the first space goes to the "1"
                ' field and the rest to the "2" field; a single word fills only the "1" field.
                ' Unlike the lower places, a zero crore part leaves the crore fields untouched
                ' rather than printing "--".
                If InStr(1, strAmtToWords, " ", vbTextCompare) Then
                    Report.SetCrText(Report.ReportToView, "txtCrores1", Microsoft.VisualBasic.Left(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) - 1))
                    Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtCrores1", strAmtToWords)
                End If
            End If
            lngMainPart = lngMainPart - intUnderPart * 10000000
            'Lacs is Required
            intUnderPart = Int(lngMainPart / 100000)
            If intUnderPart > 0 Then
                strAmtToWords = GalreRen_TDS.AmtPartToWords(intUnderPart)
                If InStr(1, strAmtToWords, " ", vbTextCompare) Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", strAmtToWords)
                End If
            Else
                ' "--" marks an empty place on the challan.
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If
            lngMainPart = lngMainPart - intUnderPart * 100000
            'Thousand
            intUnderPart = Int(lngMainPart / 1000)
            If intUnderPart > 0 Then
                strAmtToWords = GalreRen_TDS.AmtPartToWords(intUnderPart)
                If InStr(1, strAmtToWords, " ", vbTextCompare) Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(strAmtToWords, InStr(1, strAmtToWords, " ", vbTextCompare) + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", strAmtToWords)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If
            lngMainPart = lngMainPart - intUnderPart * 1000
            'Hundred
            intUnderPart = Int(lngMainPart / 100)
            If intUnderPart > 0 Then
                Report.SetCrText(Report.ReportToView, "txthundred", GalreRen_TDS.AmtPartToWords(intUnderPart))
            Else
                Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If
            lngMainPart = lngMainPart - intUnderPart * 100
            'Ten
            intUnderPart = Int(lngMainPart / 10)
            If intUnderPart > 0 Then
                Report.SetCrText(Report.ReportToView, "txtTen", GalreRen_TDS.AmtPartToWords(intUnderPart))
            Else
                Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If
            lngMainPart = lngMainPart - intUnderPart * 10
            ' After the subtractions above, lngMainPart now holds only the units digit, 0 to 9.
            If lngMainPart > 0 Then
                Report.SetCrText(Report.ReportToView, "txtUnit", GalreRen_TDS.AmtPartToWords(lngMainPart))
            Else
                Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If
        Report.SetCrText(Report.ReportToView, "txtChequeNo", txtChequeNo.Text)
        ' The masked box shows "__/__/____" when nothing is entered, and that placeholder prints
        ' as blank.
        Report.SetCrText(Report.ReportToView, "txtChqDate", IIf(mskChequeDate.Text <> "__/__/____", mskChequeDate.Text, ""))
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", cboBankName.Text)
        Report.SetCrText(Report.ReportToView, "txtChallanDate", mskChallanDate.Text)
        '_____________________________________________________
        'FOR PAYER BARCODE
        Dim strAmtWords As String = ""
        ' An empty total leaves the payer words blank; non-numeric text gives Val 0 before
        ' conversion to words.
        If txtTotal.Text <> "" Then
            strAmtWords = GalreRen_TDS.AmtToWords(CLng(Val(txtTotal.Text))) & " only"
        End If
        Report.SetCrText(Report.ReportToView, "txtPayerTAN", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerName", txtName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", txtChequeNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerRs", txtTotal.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", strAmtWords)
        Report.SetCrText(Report.ReportToView, "txtPayerBankName", cboBankName.Text)
        Report.SetCrText(Report.ReportToView, "txtPayerAY", cboAY.Text)
        ' The payer code is the text before the first "-", trimmed; with no hyphen, the whole text
        ' is used.
        Report.SetCrText(Report.ReportToView, "txtPayerCode", cboNatureOfPayment.Text.Split("-")(0).Trim)


    End Sub

    ''' <summary>
    ''' The order of steps matters: Populate281 writes into the document loaded just before it, and
    ''' the viewer is bound only after fields and margins are set.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Changed margins are stored under the "Challan281TY" key, and the flag is reset so they
        ' are not written again until the next edit.
        If blnMarginChange Then
            Report.AddUpdateMargin("Challan281TY", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        Call frmPreview.Show()
        frmPreview.BringToFront()
        ' The previous document is closed and disposed before a new one replaces it in the shared
        ' Report.ReportToView.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' This method has no error handler, so a missing report file raises an error here, before
        ' any fields are filled.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281TY.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Call Populate281()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' PageMargins is a structure, so its fields start at zero; only left and top are set, and
        ' right and bottom stay zero.
        Dim strMargin As CrystalDecisions.Shared.PageMargins
        ' The factor 56.7 is the number of twips in a millimetre, so an entry of 10 becomes 567.
        strMargin.leftMargin = Val(txtLeft.Text) * 56.7
        strMargin.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(strMargin)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView

    End Sub

    ''' <summary>
    ''' Saving is delegated to SaveChallan, and any error it raises surfaces here as a message box.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        On Error GoTo Err_Resume

        SaveChallan()

Err_Handler:
        Exit Sub
Err_Resume:
        MsgBox("Error at frmChallan281 : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub

    ''' <summary>
    ''' An empty or "-1" ID returns before error handling is set up, leaving the controls untouched.
    ''' When the query finds no row, the controls are reset to blanks and the challan date is set to
    ''' today.
    ''' </summary>
    Private Sub LoadChallan()
        If lblChallanID.Text = "" Or lblChallanID.Text = "-1" Then Exit Sub
        On Error GoTo Err_Resume

        Dim rsTemp As DataTable
        Dim strSQL As String
        Dim I As Short

        rsTemp = New DataTable
        DataGateway.CheckDatabaseConnection()
        strSQL = "Select * From TDS_Challan  Where ChallanID=" & lblChallanID.Text
        rsTemp = Connect.GetTable(strSQL)


        If rsTemp.Rows.Count > 0 Then
            ' Null or non-date values show the empty mask "__/__/____"; valid dates are
            ' reformatted as dd/MM/yyyy.
            If IsDate(IIf(IsDBNull(rsTemp.Rows(0)("ChallanDate")), "", rsTemp.Rows(0)("ChallanDate")).ToString()) Then
                mskChallanDate.Text = CDate(IIf(IsDBNull(rsTemp.Rows(0)("ChallanDate")), "", rsTemp.Rows(0)("ChallanDate"))).ToString("dd/MM/yyyy")
            Else
                mskChallanDate.Text = "__/__/____"
            End If

            ' MajorHead "0020" selects Company, and any other value, including null, selects
            ' Non-Company, so one of the two options is always set.
            If IIf(IsDBNull(rsTemp.Rows(0)("MajorHead")), "", rsTemp.Rows(0)("MajorHead")).ToString() = "0020" Then
                radCompany.Checked = True
            Else
                radNonCompany.Checked = True
            End If
            If IIf(IsDBNull(rsTemp.Rows(0)("NatureOfPayment")), "", rsTemp.Rows(0)("NatureOfPayment")).ToString() <> "" Then
                ' The stored code is compared with the first four characters of each grid row's
                ' column 1. The loop never stops early, so when several rows match, the last one
                ' wins, and no match leaves the combo text unchanged.
                For I = 0 To CShort(sprList_Sheet1.NonEmptyRowCount - 1)
                    If rsTemp.Rows(0)("NatureOfPayment").ToString = Microsoft.VisualBasic.Left(sprList_Sheet1.Cells(I, 1).Text, 4) Then
                        cboNatureOfPayment.Text = sprList_Sheet1.Cells(I, 1).Text
                    End If
                Next
            Else
                cboNatureOfPayment.SelectedIndex = -1
            End If
            ' Val turns nulls (already mapped to 0) and numeric text into numbers, so a null
            ' amount shows "0" rather than blank.
            txtIncomeTax.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("IncomeTax")), 0, rsTemp.Rows(0)("IncomeTax"))).ToString
            txtSurcharge.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Surcharge")), 0, rsTemp.Rows(0)("Surcharge"))).ToString
            txtEduCess.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("EducationCess")), 0, rsTemp.Rows(0)("EducationCess")))
            txtInterest.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Interest")), 0, rsTemp.Rows(0)("Interest")))
            txtPenalty.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Penalty")), 0, rsTemp.Rows(0)("Penalty")))
            txtFees.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Fees")), 0, rsTemp.Rows(0)("Fees")))
            txtOther.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Other")), 0, rsTemp.Rows(0)("Other")))
            txtTotal.Text = Val(IIf(IsDBNull(rsTemp.Rows(0)("Total")), 0, rsTemp.Rows(0)("Total")))
            txtChequeNo.Text = IIf(IsDBNull(rsTemp.Rows(0)("ChqNo")), "", rsTemp.Rows(0)("ChqNo"))

            If IsDate(IIf(IsDBNull(rsTemp.Rows(0)("ChqDate")), "", rsTemp.Rows(0)("ChqDate"))) Then
                mskChequeDate.Text = CDate(IIf(IsDBNull(rsTemp.Rows(0)("ChqDate")), "", rsTemp.Rows(0)("ChqDate"))).ToString("dd/MM/yyyy")
            Else
                mskChequeDate.Text = "__/__/____"
            End If

            If IIf(IsDBNull(rsTemp.Rows(0)("DrawnOnBank")), "", rsTemp.Rows(0)("DrawnOnBank")) <> "" Then
                cboBankName.Text = IIf(IsDBNull(rsTemp.Rows(0)("DrawnOnBank")), "", rsTemp.Rows(0)("DrawnOnBank"))
            Else
                cboBankName.SelectedIndex = -1
            End If


            If IsDate(IIf(IsDBNull(rsTemp.Rows(0)("DateOfPayment")), "", rsTemp.Rows(0)("DateOfPayment"))) Then
                mskPaymentDate.Text = CDate(IIf(IsDBNull(rsTemp.Rows(0)("DateOfPayment")), "", rsTemp.Rows(0)("DateOfPayment"))).ToString("dd/MM/yyyy")
            Else
                mskPaymentDate.Text = "__/__/____"
            End If

            txtPaymentBank.Text = IIf(IsDBNull(rsTemp.Rows(0)("BankBranchName")), "", rsTemp.Rows(0)("BankBranchName"))
            txtBSRCode.Text = IIf(IsDBNull(rsTemp.Rows(0)("BSRCode")), "", rsTemp.Rows(0)("BSRCode"))
            txtChallanNo.Text = IIf(IsDBNull(rsTemp.Rows(0)("ChallanSrNo")), "", rsTemp.Rows(0)("ChallanSrNo"))

            ' MinorHead "200" selects TaxPayer; anything else, including null, selects
            ' RegularAssessment.
            If IIf(IsDBNull(rsTemp.Rows(0)("MinorHead")), "", rsTemp.Rows(0)("MinorHead")) = "200" Then
                radTaxPayer.Checked = True
            Else
                radRegularAssessment.Checked = True
            End If
            If IIf(IsDBNull(rsTemp.Rows(0)("Quarter")), "", rsTemp.Rows(0)("Quarter")) <> "" Then
                cboQuarter.Text = IIf(IsDBNull(rsTemp.Rows(0)("Quarter")), "", rsTemp.Rows(0)("Quarter"))
            Else
                cboQuarter.SelectedIndex = -1
            End If

        Else
            ' cboPaymentBank is cleared only in this no-row branch; a found row leaves it as it
            ' was.
            mskChallanDate.Text = Date.Today.ToString("dd/MM/yyyy")
            cboNatureOfPayment.SelectedIndex = -1
            txtIncomeTax.Text = ""
            txtSurcharge.Text = ""
            txtEduCess.Text = ""
            txtInterest.Text = ""
            txtPenalty.Text = ""
            txtFees.Text = ""
            txtOther.Text = ""
            txtTotal.Text = ""
            txtChequeNo.Text = ""
            mskChequeDate.Text = "__/__/____"
            cboBankName.SelectedIndex = -1
            mskPaymentDate.Text = "__/__/____"
            cboPaymentBank.SelectedIndex = -1
            txtPaymentBank.Text = ""
            txtBSRCode.Text = ""
            txtChallanNo.Text = ""
            cboQuarter.SelectedIndex = -1

        End If

Err_Handler:
        Exit Sub
Err_Resume:
        MsgBox("Error at frmChallan281 : LoadChallan " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Handler
    End Sub

End Class
