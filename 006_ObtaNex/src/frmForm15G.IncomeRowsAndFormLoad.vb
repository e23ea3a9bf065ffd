' Runs the Form 15G screen's income grid and its startup. The load handler sets the year labels,
' margins and assessee details, then fills the assessee-name list and the list of saved
' declarations. Choosing a saved declaration puts its ID in lblID and loads its header and income
' rows; lblID, lblFY and lblAssesseeNo are the state that every query here is keyed on. Income
' rows move between TDS_Form15GIncome and the sprIncome grid, and grid column 0 holds each row's
' database ID so a save can tell updated rows from new ones. blnListLoad is set while combo lists
' are rebound so the selection handler ignores the changes that binding causes.
Option Explicit On

Imports FarPoint.Win.Spread.CellType

Partial Public Class FrmForm15G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every non-empty grid row back to TDS_Form15GIncome, then reloads the grid from the
    ''' database.
    ''' </summary>
    Private Sub SaveForm15GIncome()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()
        Call checkForm15GIncomeTable()

        Dim strSQL As String
        Dim Tbl As New DataTable
        Dim Row As DataRow
        Dim sRow As Integer, lngRowID As Long

        ' save table
        If lblID.Text = "" Or lblID.Text = "-1" Then
            ' With no saved declaration selected, income rows are matched by client and year;
            ' this covers every row the load query can return, so the grid's IDs can be found.
            strSQL = "Select * From TDS_Form15GIncome where AssesseeNo= " & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' Order By ID"
        Else
            ' With a saved declaration selected, rows are matched by their parent declaration ID.
            strSQL = "Select * From TDS_Form15GIncome where ParentID= " & lblID.Text & " And FY ='" & lblFY.Text & "' Order By ID"
        End If


        Tbl = GetTable(strSQL)


        With sprIncome_Sheet1
            For sRow = 0 To .NonEmptyRowCount - 1
                ' Column 0 is filled by LoadForm15GIncome with the row's database ID. Blank or
                ' non-numeric text gives Val 0, which marks the row as new.
                lngRowID = Val(.Cells(sRow, 0).Value)
                If lngRowID = 0 Then
                    Row = Tbl.NewRow

                Else
                    ' An existing row is taken from the table fetched above, so its ID has to be
                    ' among that query's results for Select to return an element.
                    Row = Tbl.Select("ID=" & lngRowID.ToString)(0)

                End If
                Row("AssesseeNo") = Val(lblAssesseeNo.Text)
                Row("FY") = lblFY.Text
                ' Val("") is 0, so rows saved before any declaration is selected get ParentID 0.
                Row("ParentID") = Val(lblID.Text)
                Row("PAN") = txtPAN.Text
                ' SrNo is renumbered from the grid position on each save. For example, the third
                ' grid row always gets "3", whatever it had before.
                Row("SrNo") = (sRow + 1).ToString
                Row("IDNoOfAccount") = .Cells(sRow, 1).Text
                Row("NatureOfIncome") = .Cells(sRow, 2).Text
                Row("SectionUnderWhichTaxDeductible") = .Cells(sRow, 3).Text
                Row("AmountOfIncome") = Val(.Cells(sRow, 4).Value)

                ' Only new rows are added. Existing rows were edited in place inside Tbl and go
                ' back through the same UpdateDataSet call.
                If lngRowID = 0 Then
                    Tbl.Rows.Add(Row)
                End If

            Next
        End With

        Call UpdateDataSet(strSQL, Tbl)
        ' Reloading writes the new database IDs into column 0. A second save then updates these
        ' rows instead of adding them again.
        Call LoadForm15GIncome()




PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : SaveForm15GIncome " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub

    ''' <summary>
    ''' Binds cboSavedList to the saved declarations for this assessee and year, and reselects
    ''' strTempID when it is given.
    ''' </summary>
    Private Sub FillCombo(Optional strTempID As String = "")
        On Error GoTo PROC_ERR
        Dim strSQL As String
        Dim Tbl As New DataTable
        Dim i As Integer

        Call CheckDatabaseConnection()


        ' While this flag is set, cboSavedList_SelectedIndexChanged returns at once, so binding
        ' does not load a declaration. PROC_EXIT clears it on success and after an error.
        blnListLoad = True
        checkForm15GTable()

        ' SQL Server joins strings with +, and MySQL needs concat.
        If TaxPro_TDS.blnIsMySql = False Then
            strSQL = "Select ID,(NameOfAssessee + ' - ' + PAN) as Name From TDS_Form15GNew where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "'"
        Else
            strSQL = "Select ID,concat(NameOfAssessee , ' - ' , PAN) as Name From TDS_Form15GNew where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "'"
        End If
        Tbl = GetTable(strSQL)


        ' With no saved rows the combo is not rebound and keeps whatever it was bound to before.
        If Tbl.Rows.Count > 0 Then
            Me.cboSavedList.DisplayMember = Tbl.Columns("Name").ColumnName
            Me.cboSavedList.ValueMember = Tbl.Columns("ID").ColumnName
            Me.cboSavedList.DataSource = Tbl

            Me.cboSavedList.SelectedIndex = -1

            ' The loop checks every row against the ID text. For example, strTempID "12" on the
            ' fourth row sets SelectedIndex to 3.
            If strTempID <> "" Then
                For i = 0 To Tbl.Rows.Count - 1
                    If strTempID = Tbl.Rows(i).Item("ID").ToString Then
                        Me.cboSavedList.SelectedIndex = i
                    End If
                Next
            Else
                Me.cboSavedList.SelectedIndex = -1
            End If

        End If


PROC_EXIT:
        blnListLoad = False
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmForm15G : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Copies the assessee's details from the open frmAssesseeIndex form into this form's header
    ''' fields.
    ''' </summary>
    Private Sub FillFromMaster()
        ' When status index 0 is selected, the assessee name is used; otherwise the name comes
        ' from txtPRNAme.
        If frmAssesseeIndex.cboStatus.SelectedIndex = 0 Then
            txtName.Text = strAssesseeName
        Else
            txtName.Text = frmAssesseeIndex.txtPRNAme.Text

        End If

        txtNameOfAssessee.Text = strAssesseeName
        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtPY.Text = frmAssesseeIndex.cboFY.Text
        txtResStatus.Text = frmAssesseeIndex.cboResStatus.Text
        cmbStatus.Text = frmAssesseeIndex.cboStatus.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephone.Text = frmAssesseeIndex.txtPhone1.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        txtAssessementyearD.Text = lblAY.Text
        ' Characters 5 to 8 of the FY text are taken as the ending year. For example, "2023-2024"
        ' gives "31/03/2024".
        txtEndingYear.Text = "31/03/" + lblFY.Text.Substring(5, 4)
        txtPreviousYear.Text = "31/03/" + lblFY.Text.Substring(5, 4)
        txtAssessementYear2.Text = lblAY.Text
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtPAN.Text = frmAssesseeIndex.txtPAN.Text

    End Sub

    ''' <summary>
    ''' Loads the chosen saved declaration. The guards skip an empty selection, the bound row's type
    ''' name showing instead of a display value, and changes made while a list is being filled.
    ''' </summary>
    Private Sub cboSavedList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSavedList.SelectedIndexChanged
        If cboSavedList.SelectedIndex = -1 Then
            Exit Sub
        End If
        If cboSavedList.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If

        If blnListLoad = True Then
            Exit Sub
        End If

        If cboSavedList.Text <> "" Then
            ' Item 0 of the bound row is the ID column from FillCombo's query. It goes into lblID
            ' so the loads below, and later saves, use this declaration.
            lblID.Text = cboSavedList.Items(Me.cboSavedList.SelectedIndex)(0).ToString
            LoadForm15G()
            LoadForm15GIncome()
        End If

    End Sub

    ''' <summary>
    ''' Refills the income grid from the database for the current declaration, or by assessee, year
    ''' and PAN when none is selected.
    ''' </summary>
    Private Sub LoadForm15GIncome()
        On Error GoTo PROC_ERR

        Call CheckDatabaseConnection()
        Call checkForm15GIncomeTable()

        Dim strSQL As String
        Dim Tbl As New DataTable
        Dim i As Integer
        Dim Row As DataRow

        ' Setting RowCount to 0 and then 10 drops any extra rows from a previous load and starts
        ' from ten blank rows.
        sprIncome_Sheet1.RowCount = 0
        sprIncome_Sheet1.RowCount = 10

        If Val(lblID.Text) = 0 Or lblID.Text = "-1" Then
            ' Doubling single quotes keeps a quote in the PAN from ending the SQL string early.
            strSQL = "Select * From TDS_Form15GIncome where AssesseeNo= " & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And PAN ='" & txtPAN.Text.Replace("'", "''") & "' Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GIncome where ParentID= " & lblID.Text & " And FY ='" & lblFY.Text & "' Order By ID"
        End If


        sprIncome_Sheet1.ClearRange(0, 0, sprIncome_Sheet1.RowCount, sprIncome_Sheet1.ColumnCount, True)


        Tbl = GetTable(strSQL)
        ' Nine or more rows resize the grid to the row count plus 10. For example, 9 rows give 19
        ' grid rows, which leaves ten blank rows for new entries. Up to eight rows fit in the
        ' default ten.
        If Tbl.Rows.Count > 8 Then
            sprIncome_Sheet1.RowCount = Tbl.Rows.Count + 10
        End If

        If Tbl.Rows.Count > 0 Then

            For i = 0 To Tbl.Rows.Count - 1
                Row = Tbl.Rows(i)

                With sprIncome_Sheet1
                    If i >= .RowCount - 1 Then .RowCount += 1
                    ' Null columns are shown as empty text, and a null amount is shown as 0.
                    .Cells(i, 1).Text = IIf(IsDBNull(Row("IDNoOfAccount")) = True, "", Row("IDNoOfAccount"))
                    .Cells(i, 2).Text = IIf(IsDBNull(Row("NatureOfIncome")) = True, "", Row("NatureOfIncome"))
                    .Cells(i, 3).Text = IIf(IsDBNull(Row("SectionUnderWhichTaxDeductible")) = True, "", Row("SectionUnderWhichTaxDeductible"))
                    .Cells(i, 4).Value = Val(IIf(IsDBNull(Row("AmountOfIncome")) = True, 0, Row("AmountOfIncome")))
                    ' The database ID goes into column 0, which SaveForm15GIncome reads to pick
                    ' update over insert.
                    .Cells(i, 0).Text = IIf(IsDBNull(Row("ID")) = True, "", Row("ID"))
                End With
            Next

        End If

PROC_EXIT:


        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : LoadForm15GIncome " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Sets up the form: year labels, the F2 edit key, background images, dates, lists, margins and
    ''' assessee details, in that order.
    ''' </summary>
    Private Sub FrmForm15G_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim intLeft, intTop As Short

        On Error GoTo PROC_ERR

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The assessment year is built from the FY's ending year. For example, "2023-2024" gives
        ' "2024-2025".
        lblAY.Text = lblFY.Text.Substring(5, 4) & "-" & (Val(lblFY.Text.Substring(5, 4)) + 1).ToString
        lblAssesseeNo.Text = lnAssesseeNo.ToString
        ' An empty ID means no saved declaration is selected, so the income loaders and the save
        ' match rows by assessee and year.
        lblID.Text = ""
        Me.MdiParent = MDIParent1
        Call checkForm15GTable()

        Call checkForm15GIncomeTable()

        Dim im As New FarPoint.Win.Spread.InputMap
        im = sprIncome.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        ' Pressing F2 on the focused income grid starts editing the current cell.
        im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        tab15G.Width = MDIParent1.Width - 30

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
        tab15G.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab15G.BackgroundImageLayout = ImageLayout.Stretch

        ' The year is set to 31 March of the ending year. FillFromMaster runs later and sets
        ' this box and txtPreviousYear to the same date.
        txtEndingYear.Text = "31/03/" + lblFY.Text.Substring(5, 4)
        txtAssessementyearD.Text = lblAY.Text
        txtPreviousYear.Text = "31/03/" + lblFY.Text.Substring(5, 4)
        txtAssessementYear2.Text = lblAY.Text

        txtPlace.Text = frmAssesseeIndex.txtCity.Text

        txtDate.Text = DateTime.Today.ToString("dd/MM/yyyy")

        Call optAssesseeIndex_CheckedChanged(sender, e)
        ' Called without an ID, so the saved list is filled with nothing selected and no
        ' declaration is loaded.
        Call FillCombo()

        ' get margin 
        Call GetMargin("Form15GNew", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        ' The margin flag is cleared after the margin boxes are filled, and again at PROC_EXIT, so
        ' it is left false both on success and after an error.
        blnMarginChange = False

        ' Runs after the other setup steps, so the header fields end with the values from
        ' frmAssesseeIndex.
        Call FillFromMaster()
        Me.Text = Me.Text & "- " & strAssesseeName

PROC_EXIT:
        blnMarginChange = False
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmForm15G : Form_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ' The load routine calls this list filler; it stood only in the old 15G form (taken from there).
    Private Sub optAssesseeIndex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssesseeIndex.CheckedChanged
        ' Fills cboNameOfAssessee with every assessee whose HideFlag is not set.
        On Error GoTo L1
        Dim strSQLQuery As String
        Dim tblPerson As New DataTable
        cboNameOfAssessee.Text = ""
        ' This exit comes before blnListLoad is set, so there is no flag to clear.
        If lblAssesseeNo.Text = "" Then Exit Sub
        blnListLoad = True

        ' Unbinding first lets the list be rebuilt from the new query result.
        cboNameOfAssessee.DataSource = Nothing

        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            ' A null HideFlag counts as 0, so those assessees are listed. SQL Server uses Isnull
            ' and MySQL uses Ifnull.
            strSQLQuery = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0  Order by Assessee_Name"
        Else
            strSQLQuery = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Ifnull(HideFlag,0)=0  Order by Assessee_Name"
        End If

        tblPerson = GetTable(strSQLQuery)
        If tblPerson.Rows.Count > 0 Then
            cboNameOfAssessee.DataSource = tblPerson
            cboNameOfAssessee.DisplayMember = tblPerson.Columns.Item("Assessee_Name").ColumnName
            cboNameOfAssessee.ValueMember = tblPerson.Columns.Item("AssesseeNo").ColumnName
            cboNameOfAssessee.SelectedIndex = -1
        End If

L0:
        ' Reached both on success and through Resume after an error, so the list-load flag is
        ' always cleared.
        blnListLoad = False

        Exit Sub
L1:
        MsgBox("Error at frmForm15G  : optAssesseeIndex_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
