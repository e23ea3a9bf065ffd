' Fills the form's controls from one saved TDS_Form15GNew row, clears the declarant's part for a
' new entry, selects a box's whole text on focus, saves, and previews a Crystal Reports layout.
' The current record is keyed by lblID.Text: LoadForm15G reads it, btnNew sets it to "-1", and
' btnSave uses it to choose how cboSavedList is refilled. Saving calls SaveForm15G and then
' SaveForm15GIncome before refreshing the list. Preview checks the licence, stores changed margins
' once through the blnMarginChange flag, and then builds a fresh ReportDocument in ReportToView
' for frmPreview.
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmForm15G
    Inherits Form

    ''' <summary>
    ''' Shows one record in the form. Any error goes to a message box and ends the load, so controls
    ''' already set keep their new text and the rest keep their old text.
    ''' </summary>
    Private Sub LoadForm15G()
        On Error GoTo ErrHandler
        Dim tblTemp As New DataTable
        ' The connection check and checkForm15GTable both run before the query, so the SELECT
        ' never runs ahead of them.
        Call DataGateway.CheckDatabaseConnection()
        Call checkForm15GTable()
        Dim stTemp As String = ""
        ' Val turns the label into a number before it joins the SQL: "-1" stays -1, "" becomes 0
        ' and "12abc" becomes 12.
        stTemp = "Select * From TDS_Form15GNew Where ID = " & Val(lblID.Text).ToString & ""
        tblTemp = GetTable(stTemp)

        ' When no row matches, such as for a new record with ID -1, no control is changed.
        If tblTemp.Rows.Count > 0 Then
            ' Each IIf maps a DBNull column to "" so the box is left blank. IIf evaluates both
            ' branches, but reading a DBNull item does not throw, so this is harmless.
            txtNameOfAssessee.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("NameOfAssessee")), "", tblTemp.Rows(0).Item("NameOfAssessee"))
            lblFY.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("FY")), "", tblTemp.Rows(0).Item("FY"))
            ' txtName is set again further down from VerificationName, and that later value is the
            ' one that stays.
            txtName.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("NameOfAssessee")), "", tblTemp.Rows(0).Item("NameOfAssessee"))
            txtPAN.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("PAN")), "", tblTemp.Rows(0).Item("PAN"))
            ' An empty or null Status sets SelectedIndex to -1, so the combo shows no selection
            ' instead of keeping an earlier record's choice.
            If IIf(IsDBNull(tblTemp.Rows(0).Item("Status")), "", tblTemp.Rows(0).Item("Status")) <> "" Then
                cmbStatus.Text = tblTemp.Rows(0).Item("Status")
            Else
                cmbStatus.SelectedIndex = -1
            End If
            txtPY.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("PY")), "", tblTemp.Rows(0).Item("PY"))
            txtResStatus.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("RStatus")), "", tblTemp.Rows(0).Item("RStatus"))

            txtFlat.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Flat")), "", tblTemp.Rows(0).Item("Flat"))
            txtPremises.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Premises")), "", tblTemp.Rows(0).Item("Premises"))
            txtRoad.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Road")), "", tblTemp.Rows(0).Item("Road"))
            txtArea.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Area")), "", tblTemp.Rows(0).Item("Area"))
            txtCity.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Town")), "", tblTemp.Rows(0).Item("Town"))
            ' The state combo follows the same rule as Status: a value sets Text, and an empty or
            ' null value clears the selection.
            If IIf(IsDBNull(tblTemp.Rows(0).Item("state")), "", tblTemp.Rows(0).Item("state")) <> "" Then
                cboState.Text = tblTemp.Rows(0).Item("state")
            Else
                cboState.SelectedIndex = -1
            End If
            txtPIN.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("PIN")), "", tblTemp.Rows(0).Item("PIN"))
            txtEmail.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Email")), "", tblTemp.Rows(0).Item("Email"))
            txtSTD.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("STD")), "", tblTemp.Rows(0).Item("STD"))
            txtTelephone.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Telephone")), "", tblTemp.Rows(0).Item("Telephone"))
            txtMobile.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Mobile")), "", tblTemp.Rows(0).Item("Mobile"))

            If IIf(IsDBNull(tblTemp.Rows(0).Item("WhetherAssessedToTax")), "", tblTemp.Rows(0).Item("WhetherAssessedToTax")) <> "" Then
                cboAssessedToTax.Text = tblTemp.Rows(0).Item("WhetherAssessedToTax")
            Else
                cboAssessedToTax.SelectedIndex = -1
            End If
            txtLatestAY.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("LatestAYAssessed")), "", tblTemp.Rows(0).Item("LatestAYAssessed"))
            ' The income columns go through Val, so a null shows as "0" rather than blank, and a
            ' stored 12500.5 shows as "12500.5".
            txtEstimatedIncomeForDeclaration.Text = Val(IIf(IsDBNull(tblTemp.Rows(0).Item("EstimatedIncomeForDeclaration")), 0, tblTemp.Rows(0).Item("EstimatedIncomeForDeclaration")))
            txtEstimatedTotalIncomeOfPY.Text = Val(IIf(IsDBNull(tblTemp.Rows(0).Item("EstimatedTotalIncomeOfPY")), 0, tblTemp.Rows(0).Item("EstimatedTotalIncomeOfPY")))
            txtTotalNoOfForm15G.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("TotalNoOf15G")), "", tblTemp.Rows(0).Item("TotalNoOf15G"))

            txtForm15GAgrIncome.Text = Val(IIf(IsDBNull(tblTemp.Rows(0).Item("Form15GAgrIncome")), 0, tblTemp.Rows(0).Item("Form15GAgrIncome")))

            ' This overwrites the NameOfAssessee value placed in txtName above. A null
            ' VerificationName leaves txtName empty.
            txtName.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("VerificationName")), "", tblTemp.Rows(0).Item("VerificationName"))
            txtEndingYear.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("VerificationEndingYear")), "", tblTemp.Rows(0).Item("VerificationEndingYear"))
            txtAssessementyearD.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("VerificationAssessementyear")), "", tblTemp.Rows(0).Item("VerificationAssessementyear"))
            txtPreviousYear.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("VerificationPreviousYear")), "", tblTemp.Rows(0).Item("VerificationPreviousYear"))
            txtAssessementYear2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("VerificationAssessementyear2")), "", tblTemp.Rows(0).Item("VerificationAssessementyear2"))
            txtPlace.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Place1")), "", tblTemp.Rows(0).Item("Place1"))
            txtDate.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Date1")), "", tblTemp.Rows(0).Item("Date1"))

            ' From here on, the fields belong to the person receiving the declaration and use the
            ' second set of columns (TAN2, PAN2, Email2 and so on).
            txtNameOfPerson.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("NameOfPerson")), "", tblTemp.Rows(0).Item("NameOfPerson"))
            txtUINo.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("UINumber")), "", tblTemp.Rows(0).Item("UINumber"))
            txtTANOfPerson.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("TAN2")), "", tblTemp.Rows(0).Item("TAN2"))
            txtPanOfPerson.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("PAN2")), "", tblTemp.Rows(0).Item("PAN2"))
            txtAddress.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Address2")), "", tblTemp.Rows(0).Item("Address2"))

            txtEmail2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Email2")), "", tblTemp.Rows(0).Item("Email2"))

            txtSTD2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("STD2")), "", tblTemp.Rows(0).Item("STD2"))
            txtTelephone2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Telephone2")), "", tblTemp.Rows(0).Item("Telephone2"))
            txtMobile2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Mobile2")), "", tblTemp.Rows(0).Item("Mobile2"))

            txtAmountOfIncomePaid.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("AmountOfIncomePaid")), "", tblTemp.Rows(0).Item("AmountOfIncomePaid"))
            txtDateOfDeclarationReceived.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("DateofDeclarationReceived")), "", tblTemp.Rows(0).Item("DateofDeclarationReceived"))
            txtDateofIncomeCredited.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("DateofIncomeCredited")), "", tblTemp.Rows(0).Item("DateofIncomeCredited"))

            txtDate2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Date2")), "", tblTemp.Rows(0).Item("Date2"))
            txtPlace2.Text = IIf(IsDBNull(tblTemp.Rows(0).Item("Place2")), "", tblTemp.Rows(0).Item("Place2"))
        End If
' A successful load and a handled error both leave through this label.
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm15G : LoadForm15G" & vbCrLf & Err.Description, vbInformation)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Clears only the declarant's details, income fields and grid, txtName and txtPlace. txtDate,
    ''' the verification year boxes and the payer's acknowledgement fields keep their text.
    ''' </summary>
    Private Sub ResetForm()
        txtNameOfAssessee.Text = ""
        txtFlat.Text = ""
        txtArea.Text = ""
        txtPIN.Text = ""
        txtEmail.Text = ""
        cmbStatus.SelectedIndex = -1
        txtPAN.Text = ""
        txtPremises.Text = ""
        txtRoad.Text = ""
        txtCity.Text = ""
        cboState.SelectedIndex = -1
        txtSTD.Text = ""
        txtTelephone.Text = ""
        txtMobile.Text = ""
        txtPY.Text = ""
        txtResStatus.Text = ""
        txtEstimatedIncomeForDeclaration.Text = ""
        cboAssessedToTax.SelectedIndex = -1
        txtLatestAY.Text = ""
        txtEstimatedTotalIncomeOfPY.Text = ""
        txtTotalNoOfForm15G.Text = ""
        txtForm15GAgrIncome.Text = ""
        txtName.Text = ""
        txtPlace.Text = ""
        ' The range runs from cell 0,0 across the sheet's full RowCount and ColumnCount. The final
        ' True limits the clear to cell data.
        sprIncome_Sheet1.ClearRange(0, 0, sprIncome_Sheet1.RowCount, sprIncome_Sheet1.ColumnCount, True)
    End Sub

    ''' <summary>
    ''' Every GotFocus handler below selects the box's full text, so typing replaces the old value
    ''' instead of adding to it.
    ''' </summary>
    Private Sub txtPAN_GotFocus(sender As Object, e As EventArgs) Handles txtPAN.GotFocus
        txtPAN.SelectAll()
    End Sub

    Private Sub txtFlat_GotFocus(sender As Object, e As EventArgs) Handles txtFlat.GotFocus
        txtFlat.SelectAll()
    End Sub

    Private Sub txtPremises_GotFocus(sender As Object, e As EventArgs) Handles txtPremises.GotFocus
        txtPremises.SelectAll()
    End Sub

    Private Sub txtArea_GotFocus(sender As Object, e As EventArgs) Handles txtArea.GotFocus
        txtArea.SelectAll()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, binds this handler, so txtCityt still runs for
    ''' txtCity.
    ''' </summary>
    Private Sub txtCityt_GotFocus(sender As Object, e As EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub

    Private Sub txtPIN_GotFocus(sender As Object, e As EventArgs) Handles txtPIN.GotFocus
        txtPIN.SelectAll()
    End Sub

    Private Sub txtRoad_GotFocus(sender As Object, e As EventArgs) Handles txtRoad.GotFocus
        txtRoad.SelectAll()
    End Sub

    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtSTD_GotFocus(sender As Object, e As EventArgs) Handles txtSTD.GotFocus
        txtSTD.SelectAll()
    End Sub

    Private Sub txtTelephone_GotFocus(sender As Object, e As EventArgs) Handles txtTelephone.GotFocus
        txtTelephone.SelectAll()
    End Sub

    Private Sub txtMobile_GotFocus(sender As Object, e As EventArgs) Handles txtMobile.GotFocus
        txtMobile.SelectAll()
    End Sub

    Private Sub txtresi_GotFocus(sender As Object, e As EventArgs) Handles txtResStatus.GotFocus
        txtResStatus.SelectAll()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to txtPY.
    ''' </summary>
    Private Sub txtLastAssessement_GotFocus(sender As Object, e As EventArgs) Handles txtPY.GotFocus
        txtPY.SelectAll()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to txtEstimatedIncomeForDeclaration.
    ''' </summary>
    Private Sub txtEstimatedTotalIncomeFromSources_GotFocus(sender As Object, e As EventArgs) Handles txtEstimatedIncomeForDeclaration.GotFocus
        txtEstimatedIncomeForDeclaration.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtEndingYear_GotFocus(sender As Object, e As EventArgs) Handles txtEndingYear.GotFocus
        txtEndingYear.SelectAll()
    End Sub

    Private Sub txtAssessementYear2_GotFocus(sender As Object, e As EventArgs) Handles txtAssessementYear2.GotFocus
        txtAssessementYear2.SelectAll()
    End Sub

    Private Sub txtAssessementyearD_GotFocus(sender As Object, e As EventArgs) Handles txtAssessementyearD.GotFocus
        txtAssessementyearD.SelectAll()
    End Sub

    Private Sub txtPreviousyear_GotFocus(sender As Object, e As EventArgs) Handles txtPreviousYear.GotFocus
        txtPreviousYear.SelectAll()
    End Sub

    Private Sub txtplace_GotFocus(sender As Object, e As EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtDate_GotFocus(sender As Object, e As EventArgs) Handles txtDate.GotFocus
        txtDate.SelectAll()
    End Sub

    Private Sub txtNameOfPerson_GotFocus(sender As Object, e As EventArgs) Handles txtNameOfPerson.GotFocus
        txtNameOfPerson.SelectAll()
    End Sub

    Private Sub txtPanOfPerson_GotFocus(sender As Object, e As EventArgs) Handles txtPanOfPerson.GotFocus
        txtPanOfPerson.SelectAll()
    End Sub

    Private Sub txtAddress_GotFocus(sender As Object, e As EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub

    Private Sub txtTANOfPerson_GotFocus(sender As Object, e As EventArgs) Handles txtTANOfPerson.GotFocus
        txtTANOfPerson.SelectAll()
    End Sub

    Private Sub txtAmountOfIncome_GotFocus(sender As Object, e As EventArgs) Handles txtAmountOfIncomePaid.GotFocus
        txtAmountOfIncomePaid.SelectAll()
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to txtDateOfDeclarationReceived.
    ''' </summary>
    Private Sub txtDateofdeclaration_GotFocus(sender As Object, e As EventArgs) Handles txtDateOfDeclarationReceived.GotFocus
        txtDateOfDeclarationReceived.SelectAll()
    End Sub

    Private Sub txtSTD2_GotFocus(sender As Object, e As EventArgs) Handles txtSTD2.GotFocus
        txtSTD2.SelectAll()
    End Sub

    Private Sub txtTelephone2_GotFocus(sender As Object, e As EventArgs) Handles txtTelephone2.GotFocus
        txtTelephone2.SelectAll()
    End Sub

    Private Sub txtEmail2_GotFocus(sender As Object, e As EventArgs) Handles txtEmail2.GotFocus
        txtEmail2.SelectAll()
    End Sub

    Private Sub txtmobile2_GotFocus(sender As Object, e As EventArgs) Handles txtMobile2.GotFocus
        txtMobile2.SelectAll()
    End Sub

    Private Sub txtDateofIncomecredited_GotFocus(sender As Object, e As EventArgs) Handles txtDateofIncomeCredited.GotFocus
        txtDateofIncomeCredited.SelectAll()
    End Sub

    Private Sub txtplace2_GotFocus(sender As Object, e As EventArgs) Handles txtPlace2.GotFocus
        txtPlace2.SelectAll()
    End Sub

    Private Sub txtDate2_GotFocus(sender As Object, e As EventArgs) Handles txtDate2.GotFocus
        txtDate2.SelectAll()
    End Sub

    ''' <summary>
    ''' "-1" is the marker btnSave checks for an unsaved record. ResetForm does not touch lblID, so
    ''' the marker must be set here.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        lblID.Text = "-1"
        ResetForm()
    End Sub

    ''' <summary>
    ''' The button is disabled while both saves run, so a second click cannot start another save.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo ErrHandler
        btnSave.Enabled = False
        ' The main row is saved before the income grid, and both saves finish before the list is
        ' refilled.
        SaveForm15G()
        SaveForm15GIncome()
        ' If lblID is still "" or "-1" after both saves, the list is refilled with an empty
        ' argument and its last item is selected. Otherwise the current ID is passed to FillCombo.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            Call FillCombo("")
            cboSavedList.SelectedIndex = cboSavedList.Items.Count - 1
        Else
            Call FillCombo(lblID.Text)
        End If
        btnSave.Enabled = True
        ' An error jumps straight to ErrHandler, so this message appears only when every step
        ' above succeeded.
        MsgBox("Data Saved Successfully")
ExitHandler:

        ' This line runs after both success and Resume ExitHandler, so the button is re-enabled on
        ' every path.
        btnSave.Enabled = True

        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm15G : btnSave_Click " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHandler
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo ErrHandler
        Dim CMargin As CrystalDecisions.Shared.PageMargins
        ' Preview is blocked only when blnETDSStandard is False, the licence type is LIC_VERSION
        ' and the product is ETDS_STANDARD. Every other product falls through the empty Case Else.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Forms in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", vbInformation)
                    Exit Sub
                Case Else

            End Select

        End If
        ' Margins are stored under "Form15GNew" only after they change. Clearing the flag skips
        ' the store on later previews until the margins change again.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form15GNew", (Val(txtLeft.Text)), (Val(txtTop.Text)))
            blnMarginChange = False
        End If

        ' Each preview builds a new ReportDocument, so nothing from an earlier preview carries
        ' over.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The layout is loaded from the Reports folder under the startup path. A missing file
        ' raises an error that ErrHandler reports.
        ReportToView.Load(Application.StartupPath & "\Reports\Form15GNew.rpt")
        ' Populate15G runs after Load and before the print options are set, so it works on the
        ' freshly loaded document.
        Call Populate15G()
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Crystal page margins are measured in twips, and 56.7 is about 1440/25.4 twips per
        ' millimetre. A left margin of 10 therefore becomes 567 twips, and a blank box gives 0.
        ' The right and bottom fields of the PageMargins structure are never set and stay at 0.
        CMargin.leftMargin = Val(txtLeft.Text) * 56.7
        CMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(CMargin)

        ' The viewer is given the report before the preview form is shown.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

ExitHandler:
        Exit Sub
ErrHandler:
        ' Any failure in loading, populating or showing the report lands here, and no preview form
        ' opens after it.
        MsgBox("Error at frmForm15G : btnPreview_Click " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHandler
    End Sub


End Class
