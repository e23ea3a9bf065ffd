' Builds and previews a printed challan from the challan grid's selected row, starts challan-file
' downloads, and checks grid challans against a chosen CSI file, marking each row as matched or
' unmatched. It also validates the form before generating the FVU file. Preview closes and
' disposes the shared Report.ReportToView, loads a fresh document, lets Populate281 fill its text
' objects, then applies paper size and margins. Verification passes the chosen file path to
' MarkUnmatchChallan, which is public and can also be called directly. All challan values come
' from fixed column positions in sprChallan_Sheet1, so moving grid columns changes what is printed
' and compared.
Imports System.IO.File
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports FarPoint.Win.Spread

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Forwards the same sender and event arguments to the portal e-payment handler, so both menu
    ''' entries behave the same.
    ''' </summary>
    Private Sub EPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EPaymentToIncomeTaxPortalToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub PreviewChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' Any failing step, such as a missing report file or an unknown text object, is skipped
        ' and the rest still run, so the preview can open partly filled.
        On Error Resume Next

        ' Report.ReportToView is shared, so the previous document is closed and disposed before
        ' being replaced, which keeps only one loaded report alive.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt", OpenReportMethod.OpenReportByDefault)

        ' Must follow Load, because Populate281 writes into the text objects of the document that
        ' was just loaded.
        Call Populate281()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim pgMargins As PageMargins
        Dim LeftMargin, TopMargin As Short
        Call Report.GetMargin("Challan281", LeftMargin, TopMargin)
        ' Stored margins are scaled by 56.7 before being applied; for example, a stored left
        ' margin of 10 becomes 567.
        pgMargins.leftMargin = LeftMargin * 56.7
        pgMargins.topMargin = TopMargin * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(pgMargins)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
    End Sub

    Private Sub Populate281()
        On Error Resume Next

        ' Every value comes from the grid's active row, so the user must select a challan row
        ' before previewing. Numeric cells go through Val, so empty or non-numeric cells print as
        ' "0".
        Call Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Call Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        ' A value in column 18 that starts with "020" marks the company box and payer text; any
        ' other value, including empty, marks the non-company box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            Call Report.SetCrText(Report.ReportToView, "txtCompanies", "ü")
            Call Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            Call Report.SetCrText(Report.ReportToView, "txtNonCompanies", "ü")
            Call Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If

        Call Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)
        Call Report.SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)

        ' The assessment year is the last four characters of lblFY and that number plus one. If
        ' lblFY ends in "2024", this gives "2024-2025".
        Call Report.SetCrText(Report.ReportToView, "txtAssYear", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        Call Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtName", txtDeductorName.Text)

        Dim AddressLine As String
        ' Joins flat, premise, road, area and city with ", " and adds the state with " - ",
        ' skipping empty parts so no separator is left dangling. For example, flat "A", empty
        ' premise, road "B", empty area, city "C" and state "D" give "A, B, C - D".
        AddressLine = txtFlatNo.Text
        If AddressLine <> "" Then
            If txtPremise.Text <> "" Then
                AddressLine = AddressLine & ", " & txtPremise.Text
            End If
        Else
            AddressLine = txtPremise.Text
        End If
        If AddressLine <> "" Then
            If txtRoad.Text <> "" Then
                AddressLine = AddressLine & ", " & txtRoad.Text
            End If
        Else
            AddressLine = txtRoad.Text
        End If
        If AddressLine <> "" Then
            If txtArea.Text <> "" Then
                AddressLine = AddressLine & ", " & txtArea.Text
            End If
        Else
            AddressLine = txtArea.Text
        End If
        If AddressLine <> "" Then
            If txtCity.Text <> "" Then
                AddressLine = AddressLine & ", " & txtCity.Text
            End If
        Else
            AddressLine = txtCity.Text
        End If
        If AddressLine <> "" Then
            If cboState.Text <> "" Then
                AddressLine = AddressLine & " - " & cboState.Text
            End If
        Else
            AddressLine = cboState.Text
        End If
        Call Report.SetCrText(Report.ReportToView, "txtAddress1", AddressLine)
        Call Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)
        ' The code field is written only when column 3 has a value; otherwise the report's
        ' design-time text stays.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call Report.SetCrText(Report.ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
        Call Report.SetCrText(Report.ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        Call Report.SetCrText(Report.ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)
        ' Column 3 starting with "400" marks the 400 box; anything else, including empty, marks
        ' the 200 box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") Then
            Call Report.SetCrText(Report.ReportToView, "txttds400", "ü")
        Else
            Call Report.SetCrText(Report.ReportToView, "txttds200", "ü")
        End If
        Call Report.SetCrText(Report.ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtPenalty", "")
        Call Report.SetCrText(Report.ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        ' The amount-in-words boxes are filled only for a positive total; for zero or a
        ' non-numeric total they keep their design-time text. Storing the Val result in a Long
        ' rounds any fraction.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim AmtNumber As Long = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)
            ' Peels the total into Indian place groups. For 12345678 the steps are: crores 1,
            ' leaving 2345678; lacs 23, leaving 45678; thousands 45, leaving 678; hundred 6; ten
            ' 7; unit 8. The tens field gets the single digit (7), not 70.
            Dim ChkVar As Long = Int(AmtNumber / 10000000)
            Dim ChkVarPart As String
            Dim WordPos As Integer
            If ChkVar > 0 Then
                ChkVarPart = AmtPartToWords(ChkVar)
                ' A multi-word group is split at its first space. The text before it goes to the
                ' "1" field and the rest to the "2" field; a one-word group fills only the "1"
                ' field.
                WordPos = InStr(1, ChkVarPart, " ", vbTextCompare)
                If WordPos <> 0 Then
                    Call Report.SetCrText(Report.ReportToView, "txtCrores1", Microsoft.VisualBasic.Left(ChkVarPart, WordPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(ChkVarPart, WordPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtCrores1", ChkVarPart)
                End If
            End If

            ' The crores field gets no "--" when its group is zero, unlike the lacs, thousands,
            ' hundred, ten and unit fields below.
            AmtNumber = AmtNumber - ChkVar * 10000000
            ChkVar = Int(AmtNumber / 100000)
            If ChkVar > 0 Then
                ChkVarPart = AmtPartToWords(ChkVar)
                WordPos = InStr(1, ChkVarPart, " ", vbTextCompare)
                If WordPos <> 0 Then
                    Call Report.SetCrText(Report.ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(ChkVarPart, WordPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(ChkVarPart, WordPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtLacs1", ChkVarPart)
                End If
            Else
                Call Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If

            AmtNumber = AmtNumber - ChkVar * 100000
            ChkVar = Int(AmtNumber / 1000)
            If ChkVar > 0 Then
                ChkVarPart = AmtPartToWords(ChkVar)
                WordPos = InStr(1, ChkVarPart, " ", vbTextCompare)
                If WordPos <> 0 Then
                    Call Report.SetCrText(Report.ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(ChkVarPart, WordPos - 1))
                    Call Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(ChkVarPart, WordPos + 1))
                Else
                    Call Report.SetCrText(Report.ReportToView, "txtThousand1", ChkVarPart)
                End If
            Else
                Call Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If

            AmtNumber = AmtNumber - ChkVar * 1000
            ChkVar = Int(AmtNumber / 100)
            If ChkVar > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txthundred", AmtPartToWords(ChkVar))
            Else
                Call Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If

            AmtNumber = AmtNumber - ChkVar * 100
            ChkVar = Int(AmtNumber / 10)
            If ChkVar > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txtTen", AmtPartToWords(ChkVar))
            Else
                Call Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If

            AmtNumber = AmtNumber - ChkVar * 10
            If AmtNumber > 0 Then
                Call Report.SetCrText(Report.ReportToView, "txtUnit", AmtPartToWords(AmtNumber))
            Else
                Call Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If

        Call Report.SetCrText(Report.ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Call Report.SetCrText(Report.ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        Call Report.SetCrText(Report.ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Call Report.SetCrText(Report.ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        ' Stays empty when the total is not positive, so the payer copy's words line is then
        ' blank.
        Dim challanInWords As String = ""
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            challanInWords = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If

        ' PAYER’S COPY
        Call Report.SetCrText(Report.ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        ' The payer copy repeats the TAN, name, cheque number, total, bank (column 28), assessment
        ' year and code, using the same rules as the main copy.
        Call Report.SetCrText(Report.ReportToView, "txtPayerName", txtDeductorName.Text)
        Call Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        Call Report.SetCrText(Report.ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        Call Report.SetCrText(Report.ReportToView, "txtPayerInWords", challanInWords)
        Call Report.SetCrText(Report.ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        Call Report.SetCrText(Report.ReportToView, "txtPayerAY", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1))
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Call Report.SetCrText(Report.ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
    End Sub

    Private Sub btnDownloadChallan_Click(sender As Object, e As EventArgs) Handles btnDownloadChallan.Click
        ' When the tool flag is 1, the other download choices are bypassed: TAN and e-filing
        ' password must both be filled, and DownloadCISFileV2 is then the only action.
        If TaxProToolEnabled = 1 Then
            If (frmAssesseeIndex.txtTAN.Text.Trim = "") Or (frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text.Trim = "") Then
                ShowErrorMessage("Please check TAN no.and efiling password in login details.")
                Exit Sub
            End If
            DownloadCISFileV2()
            Exit Sub
        End If
        If cbobrowser.Text = "" Then
            ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Exit Sub
        End If
        ' Only the exact text "IncomeTaxPortal" logs into the portal. Any other non-empty
        ' selection uses the Chrome download path.
        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim objIT As clsITD
            objIT = New clsITD()
            ' The date range passed to the login is taken from the challan grid for the current
            ' return type and financial year.
            objIT.loginITD("26QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, objIT.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorpTCS"))
        Else
            DownLoadCINFileFromChrome()
        End If
    End Sub

    Private Sub btnVerifyChallan_Click(sender As Object, e As EventArgs) Handles btnVerifyChallan.Click
        On Error GoTo ErrorHandler

        Dim TAN As String = ""
        Dim strChallanCSIPath As String = ""
        Dim blnSuccessful As Boolean
        ' An expired demo stops verification before the file dialog opens.
        If LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Westbrook Softworks Co., Rivertown. 555-0100, 555-0199", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim ofdFP As New OpenFileDialog
        ofdFP.Filter = "Challam Files (*.csi)| *.csi"
        ofdFP.FilterIndex = 1
        ' If the dialog is cancelled, FileName is empty, so MarkUnmatchChallan returns at once and
        ' leaves blnSuccessful False. CheckTANName still runs with the empty path.
        ofdFP.ShowDialog()
        strChallanCSIPath = ofdFP.FileName

        Call MarkUnmatchChallan(strChallanCSIPath, blnSuccessful)
        Call CheckTANName(strChallanCSIPath, False)
        ' The success message depends only on MarkUnmatchChallan's result. Any runtime error in
        ' this handler ends it silently through ErrorHandler.
        If blnSuccessful = True Then
            MsgBox("Challan Validation Successful. All Challans are valid against the CSI file given", MsgBoxStyle.Information)
        End If


ExitHandler:
        Exit Sub

ErrorHandler:
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' blnSuccessful is set True only when the loop finishes with no unmatched rows, including when
    ''' no row qualifies for checking. An empty path returns before any row is touched.
    ''' </summary>
    Public Sub MarkUnmatchChallan(ByVal strCINPath As String, Optional ByRef blnSuccessful As Boolean = False)
        If strCINPath = "" Then Exit Sub

        On Error GoTo ErrorHandler

        Dim CinPath As String
        Dim CINLoop As Integer
        Dim ChlnTotalI As Double
        Dim ChlnTotalFile, ChlnMonthFile, ChlnYearFile, ChlnChequeFile, ChlnDateFile, ChlnTypeI As String
        Dim blnMatched As Boolean
        Dim lngNoOfUnmatched As Long = 0

        CinPath = strCINPath

        ' Goes through rows 0 to NonEmptyRowCount - 1. Rows that are not checked keep whatever
        ' mark and colour they already had.
        For CINLoop = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

            blnMatched = False

            ChlnTotalI = Val(sprChallan_Sheet1.Cells(CINLoop, 10).Value)
            ChlnMonthFile = sprChallan_Sheet1.Cells(CINLoop, 11).Text
            ChlnYearFile = sprChallan_Sheet1.Cells(CINLoop, 12).Text
            ChlnTotalFile = sprChallan_Sheet1.Cells(CINLoop, 13).Text
            ChlnTypeI = sprChallan_Sheet1.Cells(CINLoop, 2).Text

            ' Only rows whose column 11 text starts with "C" are compared.
            If Microsoft.VisualBasic.Left(ChlnMonthFile, 1) = "C" Then
                ' On a checked row, a non-date value in column 14 makes CDate throw. The handler
                ' then stops the whole loop: earlier rows keep their marks, later rows are
                ' unchecked, and no success is reported.
                ChlnDateFile = CDate(sprChallan_Sheet1.Cells(CINLoop, 14).Text).ToString("ddMMyyyy")

                ' For an "Original" return, every qualifying row is compared. For other return
                ' types, only rows whose column 2 type is ADD or UPDATE are compared, ignoring
                ' case and surrounding spaces.
                If cboReturnType.Text = "Original" Then
                    ' Call CheckChallan function and get the returning in variable
                    blnMatched = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, CinPath, ChlnMonthFile, ChlnDateFile, ChlnTotalFile, ChlnTotalI)
                    ' Depends on variable data color will be changed otherwise there will be NO CHANGE
                    If blnMatched Then
                        ' A match is shown in two ways: the row takes lblMatch's colour and column
                        ' 0 gets "M". An unmatched row takes lblUnmatch's colour and "U".
                        sprChallan_Sheet1.Rows(CINLoop).BackColor = lblMatch.BackColor
                        sprChallan_Sheet1.Cells(CINLoop, 0).Text = "M"
                    Else
                        lngNoOfUnmatched += 1
                        sprChallan_Sheet1.Rows(CINLoop).BackColor = lblUnmatch.BackColor
                        sprChallan_Sheet1.Cells(CINLoop, 0).Text = "U"
                    End If
                Else


                    If Trim(UCase(ChlnTypeI)) = "ADD" Or Trim(UCase(ChlnTypeI)) = "UPDATE" Then
                        blnMatched = PAN.CheckChallan(frmAssesseeIndex.txtTAN.Text, CinPath, ChlnMonthFile, ChlnDateFile, ChlnTotalFile, ChlnTotalI)
                        sprChallan_Sheet1.Rows(CINLoop).BackColor = lblUnmatch.BackColor
                        If blnMatched Then
                            sprChallan_Sheet1.Cells(CINLoop, 0).Text = "M"
                            sprChallan_Sheet1.Rows(CINLoop).BackColor = lblMatch.BackColor
                        Else
                            lngNoOfUnmatched += 1
                            sprChallan_Sheet1.Cells(CINLoop, 0).Text = "U"
                            sprChallan_Sheet1.Rows(CINLoop).BackColor = lblUnmatch.BackColor
                        End If
                    End If
                End If

            End If


        Next

        ' One message reports the count of unmatched rows.
        If lngNoOfUnmatched > 0 Then
            MsgBox(lngNoOfUnmatched & " Challan in your Challan Details not matches with Challan CSI File. Please check it.")
        Else
            blnSuccessful = True
        End If

ExitHandler:
        ' The timer is turned off on both the normal and the error path, because both reach
        ' ExitHandler.
        timerChallan.Enabled = False
        Exit Sub

ErrorHandler:
        MsgBox("frm143_NonSalaryTCS - MarkUnmatchChallan :" & vbCrLf & Err.Description)
        Resume ExitHandler

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        On Error GoTo ErrorHandler

        ' Each check below shows its message and stops at the first failure, so the user sees one
        ' problem at a time.
        If LicenseType = GalreRen_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact Westbrook Softworks Co.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A full licence must be Corporate. Other licence types skip this product
        ' check.
        If LicenseType = GalreRen_TDS.License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_CORPORATE
                    ' corporate 
                Case Else
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Index 0 of the branch list is taken as all branches, and FVU generation needs that
        ' selection.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Index 0 of the quarter list counts as no quarter chosen.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        If cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If

        If Trim(txtPRPAN.Text) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbCrLf & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            ' For a missing responsible-person PAN, mobile, deductor mobile or country field,
            ' btnF1_Click runs before the field gets focus.
            Call btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If
        If Trim(txtPRPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Person Responsible." & vbCrLf & "Mandatory to mention the Mobile no  of Person Responsible. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtPRPhone.Focus()
            Exit Sub
        End If
        If Trim(txtPhone.Text) = "" Then
            MsgBox("Please give the Mobile No of Deductor." & vbCrLf & "Mandatory to mention the Mobile no  of Deductor. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtPhone.Focus()
            Exit Sub
        End If
        If Trim(txtBranch.Text) = "" Then
            MsgBox("Please give Collector Country / Region." & vbCrLf & "Mandatory to mention the Collector Country / Region. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtBranch.Focus()
            Exit Sub
        End If
        If Trim(txtPRCountry.Text) = "" Then
            MsgBox("Please give Person Responsible Country / Region." & vbCrLf & "Mandatory to mention the Person Responsible Country / Region. ", MsgBoxStyle.Information)
            Call btnF1_Click(sender, e)
            txtPRCountry.Focus()
            Exit Sub
        End If
        ' Deductor details and challan details are saved, in that order, before the FVU file is
        ' generated. A runtime error in any of these steps shows a message naming this handler and
        ' stops the remaining steps.
        SaveDeductorInfo()
        Call SaveChallanDetails()
        Call Generate27EQFVUFileFromComputation()

ExitHandler:
        Exit Sub

ErrorHandler:
        MsgBox("frm143_NonSalaryTCS - btnF9_Click :" & vbCrLf & Err.Description)
        Resume ExitHandler
    End Sub

End Class
