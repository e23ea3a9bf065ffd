' Loads a saved Form 15H declaration into this screen. On load, the form sets the FY and AY labels
' and defaults the verification and receipt dates and place. It also applies the shared background
' image to its controls and reads the print margins. Choosing an entry in cbo15HSaved puts its ID
' in lblID, then reads the header record and its income rows. The header must load first, because
' the income query reads lblFY and txt15HPAN, which the header load overwrites. The load routines
' trap errors with On Error, show a message box and exit without rethrowing.
Imports FarPoint.Win.Spread
Imports iTextSharp.text.pdf
Imports ObtaNex.DataGateway
Imports ObtaNex.clsFinancialYear
Imports System.Security

Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one saved header record into the controls. If no row matches lblID, no control is
    ''' changed and the previous values stay on screen.
    ''' </summary>
    Private Sub LoadForm15H()
        On Error GoTo ErrHandler
        Dim dt As New DataTable
        Dim strSQL As String

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Database connect banate hain
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        CheckDatabaseConnection()

        checkForm15HTable()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Database se query ke base pe data nikalte hain
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        strSQL = "Select * From TDS_Form15HNew Where ID = " & Val(lblID.Text).ToString & ""
        ' Val turns an empty or non-numeric lblID into 0, so the query then looks for ID 0 rather
        ' than failing.
        dt = GetTable(strSQL)
        ' Only the first returned row is used, even if several rows share the ID.
        If dt.Rows.Count > 0 Then
            ' IIf evaluates both branches, so null is first mapped to an empty string, which
            ' IsDate rejects. A valid stored date is reformatted to dd/MM/yyyy; anything else
            ' shows the empty input mask.
            If IsDate(IIf(IsDBNull(dt.Rows(0).Item("DOB")), "", dt.Rows(0).Item("DOB"))) Then
                txt15HDOB.Text = CDate(IIf(IsDBNull(dt.Rows(0).Item("DOB")), "", dt.Rows(0).Item("DOB"))).ToString("dd/MM/yyyy")
            Else
                txt15HDOB.Text = "__/__/____"
            End If
            ' The record's own FY replaces the FY set at form load, and LoadForm15HIncome filters
            ' on this value.
            lblFY.Text = IIf(IsDBNull(dt.Rows(0).Item("FY")), "", dt.Rows(0).Item("FY"))
            txtNameOfAssessee.Text = IIf(IsDBNull(dt.Rows(0).Item("NameOfAssessee")), "", dt.Rows(0).Item("NameOfAssessee"))
            ' This value does not stay: txt15HName is assigned again further down from VerName,
            ' which wins, or becomes empty when VerName is null.
            txt15HName.Text = IIf(IsDBNull(dt.Rows(0).Item("NameOfAssessee")), "", dt.Rows(0).Item("NameOfAssessee"))

            txt15HPAN.Text = IIf(IsDBNull(dt.Rows(0).Item("PAN")), "", dt.Rows(0).Item("PAN"))
            txtPY.Text = IIf(IsDBNull(dt.Rows(0).Item("PY")), "", dt.Rows(0).Item("PY"))

            txt15Hflat.Text = IIf(IsDBNull(dt.Rows(0).Item("Flat")), "", dt.Rows(0).Item("Flat"))
            txtNameOfPremises.Text = IIf(IsDBNull(dt.Rows(0).Item("Premises")), "", dt.Rows(0).Item("Premises"))
            txt15HRoad.Text = IIf(IsDBNull(dt.Rows(0).Item("Road")), "", dt.Rows(0).Item("Road"))
            txt15HArea.Text = IIf(IsDBNull(dt.Rows(0).Item("Area")), "", dt.Rows(0).Item("Area"))
            txt15HTown.Text = IIf(IsDBNull(dt.Rows(0).Item("Town")), "", dt.Rows(0).Item("Town"))
            ' A null or empty state clears the combo selection instead of assigning blank text. A
            ' non-empty value is assigned as combo text.
            If IIf(IsDBNull(dt.Rows(0).Item("state")), "", dt.Rows(0).Item("state")) <> "" Then
                cmb15HState.Text = dt.Rows(0).Item("state")
            Else
                cmb15HState.SelectedIndex = -1
            End If
            txt15HPIN.Text = IIf(IsDBNull(dt.Rows(0).Item("PIN")), "", dt.Rows(0).Item("PIN"))
            txt15HEmail.Text = IIf(IsDBNull(dt.Rows(0).Item("Email")), "", dt.Rows(0).Item("Email"))
            txt15HSTD.Text = IIf(IsDBNull(dt.Rows(0).Item("STD")), "", dt.Rows(0).Item("STD"))
            txt15HTelephone.Text = IIf(IsDBNull(dt.Rows(0).Item("Telephone")), "", dt.Rows(0).Item("Telephone"))
            txt15HMobile.Text = IIf(IsDBNull(dt.Rows(0).Item("Mobile")), "", dt.Rows(0).Item("Mobile"))

            ' Handled the same way as state: a blank value leaves the combo with no selection.
            If IIf(IsDBNull(dt.Rows(0).Item("WhetherAssessedToTax")), "", dt.Rows(0).Item("WhetherAssessedToTax")) <> "" Then
                cboAssessedTax.Text = dt.Rows(0).Item("WhetherAssessedToTax")
            Else
                cboAssessedTax.SelectedIndex = -1
            End If

            txtLatestAYAssessed.Text = IIf(IsDBNull(dt.Rows(0).Item("LatestAYAssessed")), "", dt.Rows(0).Item("LatestAYAssessed"))
            txtEstimatedDeclarationIncome.Text = IIf(IsDBNull(dt.Rows(0).Item("EstimatedDeclarationIncome")), "", dt.Rows(0).Item("EstimatedDeclarationIncome"))
            txtEstimatedTotalPIIncome.Text = IIf(IsDBNull(dt.Rows(0).Item("EstimatedTotalPIIncome")), "", dt.Rows(0).Item("EstimatedTotalPIIncome"))
            txtTotalNoOf15H.Text = IIf(IsDBNull(dt.Rows(0).Item("TotalNoOf15H")), "", dt.Rows(0).Item("TotalNoOf15H"))
            txtAgrAmtOfIncome15H.Text = IIf(IsDBNull(dt.Rows(0).Item("AgrAmtOfIncome15H")), "", dt.Rows(0).Item("AgrAmtOfIncome15H"))
            txt15HName.Text = IIf(IsDBNull(dt.Rows(0).Item("VerName")), "", dt.Rows(0).Item("VerName"))
            txt15HPreviousYear.Text = IIf(IsDBNull(dt.Rows(0).Item("VerPY")), "", dt.Rows(0).Item("VerPY"))
            txt15HAssessementYear.Text = IIf(IsDBNull(dt.Rows(0).Item("VerAY")), "", dt.Rows(0).Item("VerAY"))
            txt15HPlace.Text = IIf(IsDBNull(dt.Rows(0).Item("Place1")), "", dt.Rows(0).Item("Place1"))
            ' Unlike DOB, this and the later date columns are copied as stored text without
            ' reformatting.
            txt15HDate11.Text = IIf(IsDBNull(dt.Rows(0).Item("Date1")), "", dt.Rows(0).Item("Date1"))

            txt15HNameOfPerson.Text = IIf(IsDBNull(dt.Rows(0).Item("NameOfPerson")), "", dt.Rows(0).Item("NameOfPerson"))
            txtUIN.Text = IIf(IsDBNull(dt.Rows(0).Item("UIN")), "", dt.Rows(0).Item("UIN"))
            txt15hTAN.Text = IIf(IsDBNull(dt.Rows(0).Item("TAN2")), "", dt.Rows(0).Item("TAN2"))
            txt15HPANOfPerson.Text = IIf(IsDBNull(dt.Rows(0).Item("PAN2")), "", dt.Rows(0).Item("PAN2"))
            txt15HAddress.Text = IIf(IsDBNull(dt.Rows(0).Item("Address2")), "", dt.Rows(0).Item("Address2"))
            txt15HEmail2.Text = IIf(IsDBNull(dt.Rows(0).Item("Email2")), "", dt.Rows(0).Item("Email2"))
            txt15HTelephone2.Text = IIf(IsDBNull(dt.Rows(0).Item("Telephone2")), "", dt.Rows(0).Item("Telephone2"))
            txt15HSTD2.Text = IIf(IsDBNull(dt.Rows(0).Item("STD2")), "", dt.Rows(0).Item("STD2"))
            txt15HMobile2.Text = IIf(IsDBNull(dt.Rows(0).Item("Mobile2")), "", dt.Rows(0).Item("Mobile2"))
            txtDateOfDeclarationReceived.Text = IIf(IsDBNull(dt.Rows(0).Item("DateofDeclarationReceived")), "", dt.Rows(0).Item("DateofDeclarationReceived"))
            txtDateOfIncomecredited.Text = IIf(IsDBNull(dt.Rows(0).Item("DateOfIncomecredited")), "", dt.Rows(0).Item("DateOfIncomecredited"))
            txt15hDate2.Text = IIf(IsDBNull(dt.Rows(0).Item("Date2")), "", dt.Rows(0).Item("Date2"))
            txt15HPlace2.Text = IIf(IsDBNull(dt.Rows(0).Item("Place2")), "", dt.Rows(0).Item("Place2"))
            txtAmountOfIncomePaid.Text = IIf(IsDBNull(dt.Rows(0).Item("AmountOfIncome")), "", dt.Rows(0).Item("AmountOfIncome"))
        End If

ExitHere:
        Exit Sub
' Shows the error text, then jumps back to ExitHere so the routine ends normally.
ErrHandler:
        MsgBox("Error at frmForm15H : LoadForm15H" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere

    End Sub

    ''' <summary>
    ''' Rebuilds the sprIncome grid from the income rows of the current declaration. Column 0 holds
    ''' the row ID, and columns 1 to 4 hold account ID, nature of income, section and amount.
    ''' </summary>
    Private Sub LoadForm15HIncome()
        On Error GoTo ErrHandler
        Dim strSQL As String
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Pehele database connections kar lete hain...
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        CheckDatabaseConnection()
        checkForm15HIncomeTable()

        Dim dtIncome As New DataTable
        Dim i As Integer

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Pehele spread clear kar dete hain
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        sprIncome_Sheet1.RowCount = 0
        ' Setting RowCount to 0 first drops every existing row, so the grid restarts with exactly
        ' 10 empty rows.
        sprIncome_Sheet1.RowCount = 10

        ' Without a saved ID (empty, 0 or "-1"), rows are matched by assessee number, FY and PAN.
        ' Otherwise they are matched by ParentID and FY. Quotes in FY and PAN are doubled before
        ' being put into the SQL text.
        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15HIncome where AssesseeNo= " & lblAssesseeNo.Text & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And PAN ='" & Replace(txt15HPAN.Text, "'", "''") & "' Order By ID"

        Else
            strSQL = "Select * From TDS_Form15HIncome where ParentID= " & lblID.Text & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' Order By ID"
        End If

        ' The final True clears data only, across the whole grid.
        sprIncome_Sheet1.ClearRange(0, 0, sprIncome_Sheet1.RowCount, sprIncome_Sheet1.ColumnCount, True)
        dtIncome = GetTable(strSQL)
        ' More than 8 rows grows the grid to the row count plus 10. For example, 12 rows give 22
        ' grid rows, while 8 or fewer keep the 10 rows.
        If dtIncome.Rows.Count > 8 Then
            sprIncome_Sheet1.RowCount = dtIncome.Rows.Count + 10
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Pehele sub se upar wali row mein details daal dete hain
        'Yahan from first row pehla record
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If dtIncome.Rows.Count > 0 Then
            For i = 0 To dtIncome.Rows.Count - 1
                With dtIncome.Rows(i)
                    ' Adds a row whenever the current index reaches the last grid row, so at least
                    ' one empty row stays below the data.
                    If i >= sprIncome_Sheet1.RowCount - 1 Then
                        sprIncome_Sheet1.RowCount += 1
                    End If
                    ' Null text columns become empty strings.
                    sprIncome_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(.Item("IDNoOfAccount")), "", .Item("IDNoOfAccount"))
                    sprIncome_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(.Item("NatureOfIncome")), "", .Item("NatureOfIncome"))
                    sprIncome_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(.Item("SectionUnderWhichTaxDeductible")), "", .Item("SectionUnderWhichTaxDeductible"))
                    ' The amount goes in as a numeric Value rather than Text, with null mapped to
                    ' 0 through Val.
                    sprIncome_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(.Item("AmountOfIncome")), 0, .Item("AmountOfIncome")))
                    sprIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(.Item("ID")), "", .Item("ID"))


                End With
            Next i
        End If
ExitHere:
        Exit Sub
' Shows the error text and ends the routine through ExitHere.
ErrHandler:
        MsgBox("Error at frmForm15G : LoadForm15HIncome " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub

    ''' <summary>
    ''' Sets up a new, empty declaration for the assessee chosen in frmAssesseeIndex, using that
    ''' form's FY and city.
    ''' </summary>
    Private Sub FrmForm15H_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The AY is built from characters 5 to 8 of the FY text. If those hold year N, the AY
        ' reads "N-(N+1)". An FY text shorter than 9 characters makes Substring throw, and the
        ' error handler runs.
        lblAY.Text = lblFY.Text.Substring(5, 4) & "-" & (Val(lblFY.Text.Substring(5, 4)) + 1).ToString
        lblAssesseeNo.Text = lnAssesseeNo.ToString
        ' An empty lblID makes the income load take the assessee, FY and PAN branch.
        lblID.Text = ""
        Me.MdiParent = MDIParent

        checkForm15HIncomeTable()
        checkForm15HTable()

        Dim im As InputMap
        im = New InputMap
        ' The InputMap created just above is replaced by the grid's own focused map. F2 is then
        ' bound to start editing the current cell.
        im = sprIncome.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        tab15H.Width = MDIParent1.Width - 30
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        tab15H.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab15H.BackgroundImageLayout = ImageLayout.Stretch

        ' Defaults the previous-year end to 31 March of the year taken from characters 5 to 8 of
        ' the FY.
        txt15HPreviousYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txtDateOfDeclarationReceived.Text = Date.Today.ToString("dd/MM/yyyy")

        txt15HAssessementYear.Text = lblAY.Text
        txt15HPlace.Text = frmAssesseeIndex.txtCity.Text
        txt15HDate11.Text = Date.Today.ToString("dd/MM/yyyy")

        ' Runs the option-button handler once, so the controls it sets start in a consistent
        ' state.
        Call optDeductee_CheckedChanged(sender, e)

        Call FillCombo("")

        Call FillFromMaster()

        Dim x1 As Short, x2 As Short
        ' x1 and x2 are shown as the left and top print margins stored under the "Form15HNew" key.
        Call GetMargin("Form15HNew", x1, x2)
        txtLeft.Text = x1
        txtTop.Text = x2

        ' Cleared after the margin boxes are filled from stored values.
        blnMarginChange = False

        ' Adds the current assessee's name to the window title.
        Me.Text = Me.Text & "- " & strAssesseeName

ExitHere:
        ' Also cleared on this path, which the error handler reaches too, so the flag ends False
        ' on every exit.
        blnMarginChange = False

        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm15H : Form_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere

    End Sub

    ''' <summary>
    ''' Loads the chosen saved declaration. Column 0 of the selected item is taken as its ID.
    ''' </summary>
    Private Sub cbo15HSaved_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo15HSaved.SelectedIndexChanged
        If cbo15HSaved.SelectedIndex = -1 Then Exit Sub
        ' Changes raised while the list is being filled are ignored, because the items may not be
        ' complete yet.
        If blnLoadList Then Exit Sub
        ' Skips the case where the combo shows the type name of a bound DataRowView instead of
        ' display text.
        If cbo15HSaved.Text = "System.Data.DataRowView" Then Exit Sub

        If cbo15HSaved.Text <> "" Then
            lblID.Text = cbo15HSaved.Items(cbo15HSaved.SelectedIndex)(0).ToString
            ' The header is loaded before the income rows, because the income query uses the FY
            ' and PAN that the header sets.
            Call LoadForm15H()
            Call LoadForm15HIncome()
        End If

    End Sub

End Class
