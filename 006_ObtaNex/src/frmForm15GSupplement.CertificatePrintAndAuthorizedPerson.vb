' Fills a Crystal Reports Form 15G layout from the selected row of the basic-details spread and
' from its matching rows in the income-details spread, and manages the details of the person
' responsible for the form. The authorized-person panel is filled either from the assessee master
' form or from TDS_Form15G15HAuthorizePerson, keyed by assessee number, financial year, quarter,
' return type and form type 15G, and is saved back under the same key. Both report menu handlers
' check the license, put a freshly loaded document into the shared Report.ReportToView, call
' Populate15G for the active spread row, and set A4 portrait margins before handing it to a
' preview or print form. The remaining handlers show or hide the panel, swap button images, and
' export or print the spreads.
Imports System.Data.OleDb
Imports HtmlAgilityPack
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm15GSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every report text object for one basic-details row; the report must already be loaded
    ''' into Report.ReportToView, because each SetCrText call targets that document.
    ''' </summary>
    Private Sub Populate15G(ByVal intBasicRow As Integer)
        ' Any failing line, such as a field name absent from the layout or a year cell whose first
        ' four characters aren't numeric, is skipped and filling continues, so the report can come
        ' out partly filled with no message.
        On Error Resume Next

        'Form Details
        Report.SetCrText(Report.ReportToView, "txtCNameOfAssessee", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 4).Text)
        Report.SetCrText(Report.ReportToView, "txtCPAN", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 5).Text)
        Report.SetCrText(Report.ReportToView, "txtCStatus", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 6).Text)
        Report.SetCrText(Report.ReportToView, "txtPY", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text) 'Assessment year
        Report.SetCrText(Report.ReportToView, "txtCResidentalStatus", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 9).Text)
        Report.SetCrText(Report.ReportToView, "txtCFlat", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 11).Text)
        Report.SetCrText(Report.ReportToView, "txtCPremises", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 13).Text)
        Report.SetCrText(Report.ReportToView, "txtCRoad", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 12).Text)
        Report.SetCrText(Report.ReportToView, "txtCArea", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 14).Text)
        Report.SetCrText(Report.ReportToView, "txtCCity", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 15).Text)
        Report.SetCrText(Report.ReportToView, "txtCState", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 18).Text)
        Report.SetCrText(Report.ReportToView, "txtCPIN", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 16).Text)
        Report.SetCrText(Report.ReportToView, "txtCMail", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 20).Text)
        ' The STD code and number are always joined with a hyphen, so two empty cells print as a
        ' lone "-".
        Report.SetCrText(Report.ReportToView, "txtCTelephone", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 21).Text & "-" & sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 22).Text)
        Report.SetCrText(Report.ReportToView, "txtMobile1", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 23).Text)
        ' At most one of txtYes and txtNo gets the marker string; any other cell text, empty
        ' included, leaves both blank.
        If sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 24).Text = "Yes" Then
            Report.SetCrText(Report.ReportToView, "txtYes", "ü")
        ElseIf sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 24).Text = "No" Then
            Report.SetCrText(Report.ReportToView, "txtNo", "ü")
        End If
        Report.SetCrText(Report.ReportToView, "txtLatestAYAssessed", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 25).Text)
        Report.SetCrText(Report.ReportToView, "txtEstimatedIncome", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 26).Text)
        Report.SetCrText(Report.ReportToView, "txtEstimatedTotalIncomeOfPY", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 27).Text)
        Report.SetCrText(Report.ReportToView, "txtTotalNoOfForm15G", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 28).Text)
        Report.SetCrText(Report.ReportToView, "txtForm15GAgrIncome", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 29).Text)
        Report.SetCrText(Report.ReportToView, "txtCName", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 4).Text)
        ' With an empty year cell, the year-end date uses the last four characters of lblFY, so
        ' one ending "2024" gives "31/03/2024". Otherwise the cell's first four characters are
        ' incremented: "2023-24" gives 2023 + 1, so "31/03/2024". In VB, + binds tighter than &,
        ' so the sum is formed before concatenation.
        If sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text = "" Then
            Report.SetCrText(Report.ReportToView, "txtCPreviousYear", "31/03/" & Strings.Right(lblFY.Text, 4))
            Report.SetCrText(Report.ReportToView, "txtCPreviousYear2", "31/03/" & Strings.Right(lblFY.Text, 4))
        Else
            Report.SetCrText(Report.ReportToView, "txtCPreviousYear", "31/03/" & CDbl(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 1)
            Report.SetCrText(Report.ReportToView, "txtCPreviousYear2", "31/03/" & CDbl(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 1)
        End If
        ' The assessment year uses the same two sources. A lblFY ending "2024" gives "2024-2025",
        ' and a cell starting "2023" gives 2023 + 1 and 2023 + 2, also "2024-2025". The primary
        ' and second-part fields always get the same text.
        If sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text = "" Then
            Report.SetCrText(Report.ReportToView, "txtCAssessementYear", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4)) + 1)
            Report.SetCrText(Report.ReportToView, "txtCAssessementYear2", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4)) + 1)
        Else
            Report.SetCrText(Report.ReportToView, "txtCAssessementYear", CDbl(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 1 & "-" & Val(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 2)
            Report.SetCrText(Report.ReportToView, "txtCAssessementYear2", CDbl(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 1 & "-" & Val(Strings.Left(sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 10).Text, 4)) + 2)
        End If
        Report.SetCrText(Report.ReportToView, "txtCPlace", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 15).Text)
        Report.SetCrText(Report.ReportToView, "txtCDate", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 30).Text) 'Date of Form filling
        ' These second-part fields come from the authorized-person panel rather than the spread,
        ' so the panel must be loaded or filled before printing, or these fields print blank.
        Report.SetCrText(Report.ReportToView, "txtCNameOfPerson2", txtPRName.Text) 'Name of the Person responsible for whom the information of form is building up 
        Report.SetCrText(Report.ReportToView, "txtUIN", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 3).Text)
        Report.SetCrText(Report.ReportToView, "txtCPANOfPerson2", txtPRPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtCAddress2", txtPRAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtCTAN2", txtTAN.Text)
        Report.SetCrText(Report.ReportToView, "txtCEmail2", txtPREmail.Text)
        Report.SetCrText(Report.ReportToView, "txtCTelephone2", txtPRSTDCode.Text & "-" & txtPRPhone.Text)

        Report.SetCrText(Report.ReportToView, "txtMobile2", txtPRMobile.Text)
        Report.SetCrText(Report.ReportToView, "txtCAmount2", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 31).Text) 'Total income
        Report.SetCrText(Report.ReportToView, "txtdeclaration2", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 30).Text) 'Date of declaration
        Report.SetCrText(Report.ReportToView, "txtCDateOfIncome2", sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 32).Text) 'Date on which the income is credited
        Report.SetCrText(Report.ReportToView, "txtCPlace2", txtPRPlace.Text)
        Report.SetCrText(Report.ReportToView, "txtCDate2", mskSignDate.Text)
        Dim intBasicDetailsCount As Integer = 0
        Dim intRow As Integer
        ' The UIN in column 3 links this basic row to income rows through column 1 of
        ' sprIncomeDetails.
        Dim strUIN As String = sprBasicDetails_Sheet1.Cells.Item(intBasicRow, 3).Text
        Dim NoOfDeductee As Integer = 0
        ' The first pass only counts matches, so the layout choice below is made before any income
        ' row is written.
        For intRow = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
            If strUIN = sprIncomeDetails_Sheet1.Cells.Item(intRow, 1).Text Then
                NoOfDeductee = NoOfDeductee + 1

            End If
        Next

        ' With more than 12 matching rows, the txtDA object is unsuppressed and no income rows are
        ' written. With 12 or fewer, each match fills numbered fields in spread order: three
        ' matches write suffixes 1, 2 and 3 and leave higher-numbered fields untouched.
        If NoOfDeductee > 12 Then
            Report.ReportToView.ReportDefinition.ReportObjects("txtDA").ObjectFormat.EnableSuppress = False
        Else

            For intRow = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1
                If strUIN = sprIncomeDetails_Sheet1.Cells.Item(intRow, 1).Text Then
                    ' The counter is bumped before use, so suffixes start at 1 and stay contiguous
                    ' even when non-matching rows sit between matches.
                    intBasicDetailsCount = intBasicDetailsCount + 1
                    Report.SetCrText(Report.ReportToView, "txtID" & intBasicDetailsCount.ToString, sprIncomeDetails_Sheet1.Cells.Item(intRow, 3).Text)


                    Report.SetCrText(Report.ReportToView, "txtNature" & intBasicDetailsCount.ToString, sprIncomeDetails_Sheet1.Cells.Item(intRow, 5).Text)


                    ' Only the text before the first hyphen is printed as the section, so "A-B"
                    ' becomes "A". A cell with no hyphen is printed whole.
                    If sprIncomeDetails_Sheet1.Cells.Item(intRow, 4).Text.Contains("-") Then
                        Report.SetCrText(Report.ReportToView, "txtSection" & intBasicDetailsCount.ToString, Split(sprIncomeDetails_Sheet1.Cells.Item(intRow, 4).Text, "-")(0).ToString)
                    Else
                        Report.SetCrText(Report.ReportToView, "txtSection" & intBasicDetailsCount.ToString, sprIncomeDetails_Sheet1.Cells.Item(intRow, 4).Text)
                    End If
                    Report.SetCrText(Report.ReportToView, "txtAmount" & intBasicDetailsCount.ToString, sprIncomeDetails_Sheet1.Cells.Item(intRow, 6).Text)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies person-responsible details from the controls of the frmAssesseeIndex default instance
    ''' into the panel. Nothing is stored until Save is pressed.
    ''' </summary>
    Private Sub btnFillFromMaster_Click(sender As System.Object, e As System.EventArgs) Handles btnFillFromMaster.Click
        txtPRName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtPRPAN.Text = frmAssesseeIndex.txtPRPAN.Text

        ' The address starts with the flat and then appends premises, area, road and city after ",
        ' ", the PIN with a label and the state in parentheses, skipping each empty part. Flat
        ' "F1", area "A1", PIN "123456" and state "S1" give "F1, A1, Pincode: 123456 (S1 )". An
        ' empty flat makes the text start with ", ".
        Dim strAddress As String = ""

        strAddress = frmAssesseeIndex.txtPRFlat.Text

        If frmAssesseeIndex.txtPRPremises.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtPRPremises.Text
        End If
        If frmAssesseeIndex.txtPRArea.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtPRArea.Text
        End If
        If frmAssesseeIndex.txtPRRoad.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtPRRoad.Text
        End If
        If frmAssesseeIndex.txtPRCity.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtPRCity.Text
        End If
        If frmAssesseeIndex.txtPRPIN.Text <> "" Then
            strAddress = strAddress & ", Pincode: " & frmAssesseeIndex.txtPRPIN.Text
        End If
        If frmAssesseeIndex.cboPRState.Text <> "" Then
            strAddress = strAddress & " (" & frmAssesseeIndex.cboPRState.Text & " )"
        End If

        txtPRAddress.Text = strAddress
        txtPREmail.Text = frmAssesseeIndex.txtPREmail1.Text
        txtPRSTDCode.Text = frmAssesseeIndex.txtPRStd.Text
        txtPRPhone.Text = frmAssesseeIndex.txtPRPhone.Text
        ' The place of signing defaults to the master's city.
        txtPRPlace.Text = frmAssesseeIndex.txtPRCity.Text
        txtPRMobile.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub


    ''' <summary>
    ''' Inserts or updates the single authorized-person row for the current assessee, year, quarter,
    ''' return type and form 15G.
    ''' </summary>
    Private Sub btnSaveAuthorizeDetails_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveAuthorizeDetails.Click
        On Error GoTo L1
        Dim tblCurrent As New DataTable
        tblCurrent = New DataTable
        Dim drwCurrentRow As DataRow
        Dim strSQL As String
        ' Single quotes in the text values are doubled before embedding. The assessee number goes
        ' through Val, so non-numeric text becomes 0.
        strSQL = "Select * from TDS_Form15G15HAuthorizePerson where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='15G'"

        tblCurrent = Connect.GetTable(strSQL)

        ' With no match, a detached new row is used and only added to the table after its columns
        ' are set. With several matches, only the first is changed.
        If tblCurrent.Rows.Count = 0 Then
            drwCurrentRow = tblCurrent.NewRow
        Else
            drwCurrentRow = tblCurrent.Rows(0)
        End If

        ' Key columns are rewritten even on an existing row, with the same values the query
        ' matched on.
        drwCurrentRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drwCurrentRow("FY") = lblFY.Text
        drwCurrentRow("Quarter") = cboQuarter.Text
        drwCurrentRow("ReturnType") = cboReturnType.Text
        drwCurrentRow("FormType") = "15G"

        drwCurrentRow("PRName") = txtPRName.Text
        drwCurrentRow("PRPAN") = txtPRPAN.Text
        drwCurrentRow("PRAddress") = txtPRAddress.Text
        drwCurrentRow("PREmail") = txtPREmail.Text
        drwCurrentRow("PRSTD") = txtPRSTDCode.Text
        drwCurrentRow("PRPhone") = txtPRPhone.Text
        drwCurrentRow("PRMobile") = txtPRMobile.Text
        drwCurrentRow("PRPlace") = txtPRPlace.Text
        ' The sign date is stored as the masked box's raw text, unchecked.
        drwCurrentRow("PRSignDate") = mskSignDate.Text

        If tblCurrent.Rows.Count = 0 Then
            tblCurrent.Rows.Add(drwCurrentRow)
        End If
        Connect.UpdateDataSet(strSQL, tblCurrent)
        ' The panel hides only on success. An error jumps to L1 before this line and leaves the
        ' panel open with its values intact.
        grpAuthorizePersonDetails.Visible = False
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15GSupplement : btnSaveAuthorizeDetails_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through the single exit point.
        Resume L0
    End Sub

    ''' <summary>
    ''' Reads the same keyed row back into the panel. With no row, every panel field keeps its
    ''' current value.
    ''' </summary>
    Private Sub LoadAuthorizePersonDetails()
        On Error GoTo L1
        Dim tblCurrent As New DataTable
        tblCurrent = New DataTable
        Dim drwCurrentRow As DataRow
        Dim strSQL As String
        strSQL = "Select * from TDS_Form15G15HAuthorizePerson where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and Quarter='" & Replace(cboQuarter.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType ='15G'"

        tblCurrent = Connect.GetTable(strSQL)
        If tblCurrent.Rows.Count > 0 Then
            drwCurrentRow = tblCurrent.Rows(0)

            ' ToString turns a DBNull column into an empty string, so null columns blank the box
            ' instead of raising.
            txtPRName.Text = drwCurrentRow("PRName").ToString
            txtPRPAN.Text = drwCurrentRow("PRPAN").ToString
            txtPRAddress.Text = drwCurrentRow("PRAddress").ToString
            txtPREmail.Text = drwCurrentRow("PREmail").ToString
            txtPRSTDCode.Text = drwCurrentRow("PRSTD").ToString
            txtPRPhone.Text = drwCurrentRow("PRPhone").ToString
            txtPRMobile.Text = drwCurrentRow("PRMobile").ToString
            txtPRPlace.Text = drwCurrentRow("PRPlace").ToString
            ' The IsDate check keeps an empty or unparseable stored date out of the masked box,
            ' which then keeps its previous text.
            If IsDate(drwCurrentRow("PRSignDate").ToString) = True Then
                mskSignDate.Text = drwCurrentRow("PRSignDate").ToString
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15GSupplement : LoadAuthorizePersonDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnCloseAuthorizeDetails_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseAuthorizeDetails.Click
        grpAuthorizePersonDetails.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the panel at a fixed position and size, and BringToFront keeps it drawn over the other
    ''' controls.
    ''' </summary>
    Private Sub btnAuthorizePerson_Click(sender As System.Object, e As System.EventArgs) Handles btnAuthorizePerson.Click
        grpAuthorizePersonDetails.Visible = True
        grpAuthorizePersonDetails.BringToFront()
        grpAuthorizePersonDetails.Left = 100
        grpAuthorizePersonDetails.Top = 73
        grpAuthorizePersonDetails.Width = 646
        grpAuthorizePersonDetails.Height = 269

    End Sub

    ''' <summary>
    ''' Previews Form 15G for the active basic-details row only.
    ''' </summary>
    Private Sub PreviewPrintForm15GForSelectedRecordOnlySingleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreviewPrintForm15GForSelectedRecordOnlySingleToolStripMenuItem.Click
        On Error GoTo L1

        ' Printing is blocked only when the flag is False, the license type is LIC_VERSION and the
        ' product isn't one of the two listed; those two products fall through the empty Case.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case License_Product.ETDS_STANDARD, License_Product.ETDS_UNLIMITED

                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Forms in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Every report action reuses the shared document, so the previous one is closed and
        ' disposed before it is replaced.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15GNew.rpt")
        ' Population must follow Load, since the text objects exist only once the layout file is
        ' loaded.
        Populate15G(sprBasicDetails_Sheet1.ActiveRowIndex)
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim MarginsADT As New PageMargins
        With MarginsADT
            ' 5 × 56.7 = 283.5. Crystal margins are in twips, and 56.7 twips is about one
            ' millimetre, so the left and top margins are about 5 mm.
            .leftMargin = Val(5) * 56.7
            .topMargin = Val(5) * 56.7
        End With
        Report.ReportToView.PrintOptions.ApplyPageMargins(MarginsADT)
        ' The viewer is bound only after all text and print options are applied, so the first
        ' render shows the filled form.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm15G : PreviewPrintForm15GForSelectedRecordOnlySingleToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds the same single-record report as the preview, then opens frmPrint instead of binding
    ''' the viewer.
    ''' </summary>
    Private Sub PrintForm15GForSelectedRecordSingleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintForm15GForSelectedRecordSingleToolStripMenuItem.Click
        On Error GoTo L1

        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case License_Product.ETDS_STANDARD, License_Product.ETDS_UNLIMITED

                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Forms in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form15GNew.rpt")
        Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Populate15G(sprBasicDetails_Sheet1.ActiveRowIndex)
        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim MarginsADT As New PageMargins
        With MarginsADT
            .leftMargin = Val(5) * 56.7
            .topMargin = Val(5) * 56.7
        End With
        Report.ReportToView.PrintOptions.ApplyPageMargins(MarginsADT)
        frmPrint.Show()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmForm15G : PrintForm15GForSelectedRecordSingleToolStripMenuItem_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hovering switches to btnImage.Image and leaving restores btnImage.BackgroundImage; the same
    ''' pair is used for all three buttons below.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnBrowse_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnAuthorizePerson_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnAuthorizePerson.MouseHover
        btnAuthorizePerson.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAuthorizePerson_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnAuthorizePerson.MouseLeave
        btnAuthorizePerson.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnExport15G_MouseHover(sender As System.Object, e As System.EventArgs) Handles btnExport15G.MouseHover
        btnExport15G.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnExport15G_MouseLeave(sender As System.Object, e As System.EventArgs) Handles btnExport15G.MouseLeave
        btnExport15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub txtExportPath_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtExportPath.TextChanged

    End Sub

    Private Sub sprValidation_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprValidation.CellClick


    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Exports the basic-details spread; the income-details export is a separate menu item.
        ExportSpreadsheetToExcel(sprBasicDetails)
    End Sub

    Private Sub PrintPreviewSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        ' The print title joins the assessee name, financial year and quarter with "/" separators.
        PrintSpreadSheet(sprIncomeDetails, "Form 15G Statement : " & strAssesseeName & "/" & "Income Details : " & lblFY.Text & "/" & cboQuarter.Text, "TaxPro e-TDS")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(sprIncomeDetails)
    End Sub
End Class
