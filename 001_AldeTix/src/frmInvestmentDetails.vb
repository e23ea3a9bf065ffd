' Drives a form where each employee of an assessee has summary amounts for section 10 allowances,
' other income, 80C-group investments and other Chapter VIA deductions, and each amount can be
' broken into itemised rows. Loading first makes sure three detail tables exist on SQL Server.
' LoadMasterDetails then fills the summary grid from the annual salary table for the current tax
' year. A button cell beside each summary amount opens one of three panels, loads that employee's
' saved rows into its grid (keyed by assessee, FY, return type and PAN) and shows a running total.
' Saving re-reads the same rows, updates those with an ID, appends new ones and hands the table to
' Connect.UpdateDataSet, while deleting removes stored rows by ID at once.
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient
Public Class frmInvestmentDetails

    Private Sub frmInvestmentDetails_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each routine with On Error GoTo L1 has the same shape. An error jumps to L1, which shows
        ' a message naming the routine with Err.Description, and Resume L0 then leaves through
        ' Exit Sub, so the failure is reported here rather than raised to the caller.
        On Error GoTo L1
        Me.BackColor = frmAssesseeIndex.BackColor
        ' The three table checks run before any grid is loaded because the load, save and delete
        ' routines all query these tables by name.
        CheckTDSOtherSalDetailsTable()
        CheckTDSAnnualDedOtherChapVIATable()
        CheckTDSAnnualInvestment80CCE()
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Dim im As New FarPoint.Win.Spread.InputMap

        ' F2 is put on each grid's focused input map as StartEditing, so the active cell can be
        ' opened for editing from the keyboard.
        im = sprDeduction.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprDetailsSummary.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprInvestment.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        im = sprInvestment.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprOtherBifurcation.GetInputMap(InputMapMode.WhenFocused)
        im.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        btnCancel10Other.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCancelDeduction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOk10Other.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveDeduction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveInvestment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


        ' strAssesseeName is appended to the designer caption after a dash, so the window shows
        ' whose details are open.
        Me.Text = Me.Text & "- " & strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : frmInvestmentDetails_Load " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Fills the summary grid. Each amount is selected followed by an empty placeholder, so the
    ''' grid reads ID(0), name(1), PAN(2), then amount and button pairs at columns 3-4, 5-6, 7-8 and
    ''' 9-10. sprDetailsSummary_ButtonClicked depends on this layout.
    ''' </summary>
    Public Sub LoadMasterDetails()
        Dim strQuery As String = ""
        Dim strTable As String
        'this procedure will be used firstly to populate the details from salary tab if there is no record for this assessee in the annual tables
        strTable = "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear
        ' Both variants drop employees whose PAN is blank or one of the three placeholder codes. A
        ' Revised return also keeps only rows whose UpdationMode, compared in upper case, is ADD
        ' or PANUPDATE.
        If lblReturnType.Text = "Original" Then
            strQuery = "Select ID,EmployeeName,PAN,Allow10,'',OtherIncome,'', Ded80CCE,'',OtherDedChapVIA,''" & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " ANd ReturnType='" & lblReturnType.Text & "' And Isnull(PAN,'') Not IN ('','PANAPPLIED','PANINVALID','PANNOTAVBL')"
        ElseIf lblReturnType.Text = "Revised" Then
            strQuery = "Select ID,EmployeeName,PAN,Allow10,'',OtherIncome,'', Ded80CCE,'',OtherDedChapVIA,''" & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " ANd ReturnType='" & lblReturnType.Text & "' And Upper(UpdationMode) IN( 'ADD','PANUPDATE') And Isnull(PAN,'') Not IN ('','PANAPPLIED','PANINVALID','PANNOTAVBL')"
        End If
        Dim dt As New DataTable
        If blnIsMySql Then
            ' MySQL spells SQL Server's two-argument ISNULL as IFNULL: the same list, its values as parameters.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter("Select ID,EmployeeName,PAN,Allow10,'',OtherIncome,'', Ded80CCE,'',OtherDedChapVIA,'' From " & strTable & " Where AssesseeNo=@No And ReturnType=@Type" & If(lblReturnType.Text = "Revised", " And Upper(UpdationMode) IN( 'ADD','PANUPDATE')", "") & " And IFNULL(PAN,'') Not IN ('','PANAPPLIED','PANINVALID','PANNOTAVBL')", cnTPTDSMySql)
            ' Val turns the label text into a number for the parameter; text that is not numeric
            ' gives 0.
            adp.SelectCommand.Parameters.AddWithValue("@No", Val(lblAssesseeNo.Text))
            adp.SelectCommand.Parameters.AddWithValue("@Type", lblReturnType.Text)
            adp.Fill(dt)
        Else
            ' On SQL Server the text built above is used, with lblAssesseeNo.Text concatenated
            ' unquoted, so that label must hold a number.
            dt = Connect.GetTable(strQuery)
        End If
        ' Clearing RowCount before rebinding drops rows left from an earlier load.
        sprDetailsSummary_Sheet1.RowCount = 0
        sprDetailsSummary_Sheet1.DataSource = dt
    End Sub
    ''' <summary>
    ''' Each button column sits right after the amount it breaks down, so the handler reads the
    ''' given amount from the column before it. A click in column 8, for example, copies column 7
    ''' (Ded80CCE) into txtInvestmentGiven. Columns 4 and 6 share grpDetails10Other and are told
    ''' apart by lblType.
    ''' </summary>
    Private Sub sprDetailsSummary_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDetailsSummary.ButtonClicked
        Select Case e.Column
            Case 4 : 'Allow10
                grpDetails10Other.Text = "Details of U/s 10"
                lblEmpName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblPAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text
                ' lblType keeps the section for this panel. btnOk10Other_Click passes it to
                ' Save10OtherDetails, so it must match the Section value Load10OtherDetails
                ' filtered on.
                lblType.Text = "10"
                grpDetails10Other.Left = 50
                grpDetails10Other.Top = 36
                grpDetails10Other.Width = 700
                grpDetails10Other.Height = 360
                grpDetails10Other.Visible = True
                grpDetails10Other.BringToFront()
                lblAmtGiven.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 3).Text
                ' For section 10 the description column gets an editable combo with a fixed
                ' allowance list and autocomplete. Because Editable is True, typed text outside
                ' the list is still accepted.
                Dim ctCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                ctCombo.Editable = True
                ctCombo.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
                ctCombo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                ctCombo.AutoCompleteSource = AutoCompleteSource.ListItems
                ctCombo.ListWidth = 300
                ctCombo.MaxDrop = 25
                ctCombo.MaxLength = 500
                ctCombo.Items = {"Children Education Allowance", "City Compensatory Allowance", "Conveyance Allowance", "Employer's Contribution to Recognised PF", "Employer's Contribution to Pension Scheme", "Employer's Contribution to Statutory PF", "House Rent Allowance", "Special Allowance", "Special Compensatory Allowance", "Transport Allowance", "Transport Duty Allowance"}
                ' The cell type is set before Load10OtherDetails binds data, so loaded
                ' descriptions show in the combo column.
                sprOtherBifurcation_Sheet1.Columns(1).CellType = ctCombo
                Load10OtherDetails("10")
            Case 6 : 'Other Income
                grpDetails10Other.Text = "Details of Other Income"
                lblEmpName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblPAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text
                lblType.Text = "Other"
                grpDetails10Other.Left = 237
                grpDetails10Other.Top = 36
                grpDetails10Other.Width = 528
                grpDetails10Other.Height = 297
                grpDetails10Other.Visible = True
                grpDetails10Other.BringToFront()
                lblAmtGiven.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 5).Text
                ' Other income uses a plain text column instead. This also replaces a combo left
                ' from an earlier section 10 visit, since both sections share sprOtherBifurcation.
                Dim ctText As New FarPoint.Win.Spread.CellType.TextCellType
                ctText.MaxLength = 500
                sprOtherBifurcation_Sheet1.Columns(1).CellType = ctText
                Load10OtherDetails("Other")
            Case 8 : '80 CCE
                lblInvestmentEmployeeName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblInvestmentEmployeePAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text
                grpInvestment.Left = 81
                grpInvestment.Top = 20
                grpInvestment.Width = 629
                grpInvestment.Height = 292
                grpInvestment.BringToFront()
                grpInvestment.Visible = True
                txtInvestmentGiven.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 7).Text
                ' LoadInvestment filters by the PAN label filled above, so the labels must be set
                ' before the call.
                LoadInvestment()
            Case 10 : 'Other 6A deduction
                lblDedEmployeeName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblDedPAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text
                grpDeduction.Left = 126
                grpDeduction.Top = 36
                grpDeduction.Width = 663
                grpDeduction.Height = 282
                grpDeduction.BringToFront()
                grpDeduction.Visible = True
                txtDedGiven.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 9).Text
                ' LoadDeduction reads lblDedPAN, which is set at the top of this case before the
                ' call.
                LoadDeduction()
        End Select
    End Sub
    ''' <summary>
    ''' Loads one employee's itemised rows for a section ("10" or "Other") from
    ''' TDS_TDSOtherSalDetailsComputation. That table holds both sections and separates them by the
    ''' Section column. Grid columns follow the select: ID(0), Description(1), Amount(2).
    ''' </summary>
    Private Sub Load10OtherDetails(ByVal strType As String)
        On Error GoTo L1
        Dim dt As New DataTable
        Dim strQuery As String
        DataGateway.CheckDatabaseConnection()
        strQuery = "Select ID,Description,Amount " & " From TDS_TDSOtherSalDetailsComputation " &
                " Where AssesseeNo=" & lblAssesseeNo.Text &
                " And FY='" & SqlText(lblFY.Text) & "'" &
                " And ReturnType='" & SqlText(lblReturnType.Text) & "'" &
                " And Section='" & SqlText(strType) & "'" &
                " And PAN='" & SqlText(lblPAN.Text) & "'"

        dt = Connect.GetTable(strQuery)
        sprOtherBifurcation_Sheet1.RowCount = 0
        sprOtherBifurcation_Sheet1.DataSource = dt
        ' A short result is padded to five rows so there are blank lines to type into. With two
        ' saved rows, for example, rows 0-1 hold data and rows 2-4 are blank; five or more rows
        ' get no padding.
        If dt.Rows.Count < 5 Then
            sprOtherBifurcation_Sheet1.RowCount = 5

        End If
        ' The total is recomputed here so lblTotal matches the rows just bound.
        CalculateOtherDetailsTotal()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : Load10OtherDetails" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Creates TDS_TDSOtherSalDetailsComputation on SQL Server when sys.Tables has no entry by that
    ''' name, and does nothing when blnIsMySql is set. ID is an identity primary key, which the save
    ''' and delete routines use to tell stored rows from new ones.
    ''' </summary>
    Private Sub CheckTDSOtherSalDetailsTable()
        On Error GoTo L1
        'we will create the table if it is not yet created
        DataGateway.CheckDatabaseConnection()

        Dim strSql As String
        Dim strTable As String

        strTable = "TDS_TDSOtherSalDetailsComputation"

        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTable & "'"
            ' Any row returned means the table exists. The reader is closed on both branches, so
            ' none is left open when the CREATE runs or the routine exits.
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
            End If
            strSql = "CREATE TABLE [dbo].[" & strTable & "](" &
                   "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                   "[AssesseeNo] [bigint] NULL," &
                   "[FY] [nvarchar](10) NULL," &
                   "[ReturnType] [nvarchar](50) NULL," &
                   "[PAN] [nvarchar](50) NULL," &
                   "[Section] [nvarchar](20) NULL," &
                   "[Description] [nvarchar](max) NULL," &
                   "[Amount] [float] NULL," &
       "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " &
       "( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            Connect.RunSql(strSql)
        Else
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : CheckTDSOtherSalDetailsTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Uses the same check-then-create pattern for TDS_AnnualInvestment80CCE. Its columns match
    ''' what LoadInvestment selects and SaveInvestment writes.
    ''' </summary>
    Private Sub CheckTDSAnnualInvestment80CCE()
        On Error GoTo L1
        DataGateway.CheckDatabaseConnection()

        Dim strSql As String
        Dim strTable As String

        strTable = "TDS_AnnualInvestment80CCE"

        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
            End If
            strSql = "CREATE TABLE [dbo].[" & strTable & "](" &
                   "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                   "[AssesseeNo] [bigint] NULL," &
                   "[FY] [nvarchar](20) NULL," &
                   "[ReturnType] [nvarchar](20) NULL," &
                   "[PAN] [nvarchar](20) NULL," &
                   "[DeductionFor] [nvarchar](max) NULL," &
                   "[SectionID] [nvarchar](20) NULL," &
                   "[DeductibleAmount] [float] NULL," &
       "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " &
       "( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            Connect.RunSql(strSql)
        Else
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : CheckTDSAnnualInvestment80CCE " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Uses the same pattern for TDS_AnnualDedOtherChapVIA, which adds gross and qualifying amounts
    ''' beside the deductible amount.
    ''' </summary>
    Private Sub CheckTDSAnnualDedOtherChapVIATable()
        On Error GoTo L1
        DataGateway.CheckDatabaseConnection()

        Dim strSql As String
        Dim strTable As String

        strTable = "TDS_AnnualDedOtherChapVIA"

        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim dr As SqlClient.SqlDataReader = Connect.GetReader(strSql)
            If dr.HasRows = True Then
                dr.Close()
                Exit Sub
            Else
                dr.Close()
            End If
            strSql = "CREATE TABLE [dbo].[" & strTable & "](" &
                   "[Id] [bigint] IDENTITY(1,1) NOT NULL," &
                   "[AssesseeNo] [bigint] NULL," &
                   "[FY] [nvarchar](20) NULL," &
                   "[ReturnType] [nvarchar](20) NULL," &
                   "[PAN] [nvarchar](50) NULL," &
                   "[DeductionFor] [nvarchar](max) NULL," &
                   "[SectionID] [nvarchar](20) NULL," &
                   "[GrossAmount] [float] NULL," &
                   "[QualifyingAmount] [float] NULL," &
                   "[DeductibleAmount] [float] NULL," &
                    "CONSTRAINT [PK_" & strTable & "] PRIMARY KEY CLUSTERED " &
       "( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            Connect.RunSql(strSql)
        Else
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : CheckTDSAnnualDedOtherChapVIATable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnOk10Other_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk10Other.Click
        ' Saves under whatever section lblType holds from the last summary button click.
        Save10OtherDetails(lblType.Text)
    End Sub
    ''' <summary>
    ''' Loads Chapter VIA deduction rows for the PAN in lblDedPAN. Grid columns are ID(0),
    ''' DeductionFor(1), SectionID(2), Gross(3), Qualifying(4) and Deductible(5); only column 5
    ''' feeds the total.
    ''' </summary>
    Private Sub LoadDeduction()
        On Error GoTo L1
        Dim ds As New DataSet
        Dim dt As New DataTable
        Dim strQuery As String
        DataGateway.CheckDatabaseConnection()

        strQuery = "Select ID,DeductionFor,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount" & " From TDS_AnnualDedOtherChapVIA " & _
                   " Where AssesseeNo=" & lblAssesseeNo.Text & _
                   " And FY='" & SqlText(lblFY.Text) & "'" & _
                   " And ReturnType='" & SqlText(lblReturnType.Text) & "'" & _
                   " And PAN='" & SqlText(lblDedPAN.Text) & "'"
        dt = Connect.GetTable(strQuery)
        sprDeduction_Sheet1.RowCount = 0
        sprDeduction_Sheet1.DataSource = dt
        ' Pads to five rows, as in Load10OtherDetails, so new deductions can be typed in.
        If dt.Rows.Count < 5 Then
            sprDeduction_Sheet1.RowCount = 5
        End If

        CalCulateDeductionTotal()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : LoadDeduction" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Writes the deduction grid back to TDS_AnnualDedOtherChapVIA for the current employee. A
    ''' mismatch between the given amount and the grid total only warns, and saving continues.
    ''' </summary>
    Private Sub SaveDeduction()
        On Error GoTo L1
        If Not Val(txtDedGiven.Text) = Val(txtDeductionTotal.Text) Then
            MsgBox("Warning : Amount Given and the Total of Details given not match. Data will be save", MsgBoxStyle.Information)
        End If

        Dim strQuery As String
        Dim dt As New DataTable
        Dim dr As DataRow

        Dim intRows As Integer, intID As Integer
        DataGateway.CheckDatabaseConnection()
        ' Re-reads the same filter as LoadDeduction, so every row ID shown in the grid can be
        ' found in dt and edited in place.
        strQuery = "Select *  From TDS_AnnualDedOtherChapVIA" & _
                   " Where AssesseeNo=" & lblAssesseeNo.Text & _
                   " And FY='" & SqlText(lblFY.Text) & "'" & _
                   " And ReturnType='" & SqlText(lblReturnType.Text) & "'" & _
                   " And PAN='" & SqlText(lblDedPAN.Text) & "'"

        dt = Connect.GetTable(strQuery)
        ' Rows past NonEmptyRowCount, such as untouched padding rows at the end, are not visited.
        For intRows = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            ' A blank ID cell gives Val 0 and marks a row typed in since the load. A stored row
            ' keeps the identity value it was loaded with.
            intID = Val(sprDeduction_Sheet1.Cells(intRows, 0).Value)
            If intID = 0 Then '' then new record
                dr = dt.NewRow
            Else '' existing record::: update
                ' If the ID is not in dt, Select returns an empty array and indexing it raises an
                ' error. The handler then reports it, and nothing has yet been written because
                ' UpdateDataSet runs after the loop.
                dr = dt.Select("ID=" & intID.ToString)(0)
            End If
            ' Key columns are written on every row, new or old, from the labels, so all saved rows
            ' carry the current assessee, FY, return type and PAN.
            dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr.Item("FY") = lblFY.Text
            dr.Item("ReturnType") = lblReturnType.Text
            dr.Item("PAN") = lblDedPAN.Text
            dr.Item("DeductionFor") = sprDeduction_Sheet1.Cells(intRows, 1).Text
            dr.Item("SectionID") = sprDeduction_Sheet1.Cells(intRows, 2).Text
            dr.Item("GrossAmount") = Val(sprDeduction_Sheet1.Cells(intRows, 3).Value)
            dr.Item("QualifyingAmount") = Val(sprDeduction_Sheet1.Cells(intRows, 4).Value)
            dr.Item("DeductibleAmount") = Val(sprDeduction_Sheet1.Cells(intRows, 5).Value)
            ' Only new rows need adding; existing ones were edited in place and are already in dt.
            If intID = 0 Then
                dt.Rows.Add(dr)
            End If
        Next intRows

        ' The select text is passed with the changed table to Connect.UpdateDataSet. The panel is
        ' hidden only when that call does not raise, so a failed save leaves it open with the
        ' edits.
        Connect.UpdateDataSet(strQuery, dt)
        grpDeduction.Visible = False

L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : SaveDeduction " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Saves the section 10 or Other bifurcation grid under the given section. Here a mismatch
    ''' between lblAmtGiven and lblTotal shows the message and returns without writing, so rows are
    ''' stored only once the totals agree.
    ''' </summary>
    Private Sub Save10OtherDetails(ByVal strType As String)
        On Error GoTo L1
        If Not Val(lblAmtGiven.Text) = Val(lblTotal.Text) Then
            MsgBox("Waning : Amount Given and the Total of Details given not match. Data will be save", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strQuery As String
        Dim dt As New DataTable
        Dim dr As DataRow

        Dim intRows As Integer, intID As Integer
        DataGateway.CheckDatabaseConnection()

        ' Section is part of the filter, so section 10 and Other rows for the same PAN are read
        ' and updated separately.
        strQuery = "Select *  From TDS_TDSOtherSalDetailsComputation" & _
              " Where AssesseeNo=" & lblAssesseeNo.Text & _
              " And FY='" & SqlText(lblFY.Text) & "'" & _
              " And ReturnType='" & SqlText(lblReturnType.Text) & "'" & _
              " And Section='" & SqlText(strType) & "'" & _
              " And PAN='" & SqlText(lblPAN.Text) & "'"

        dt = Connect.GetTable(strQuery)
        ' The loop is the same as in SaveDeduction: ID 0 means a new row, and any other ID is
        ' looked up in dt and edited.
        For intRows = 0 To sprOtherBifurcation_Sheet1.NonEmptyRowCount - 1
            intID = Val(sprOtherBifurcation_Sheet1.Cells(intRows, 0).Value)
            If intID = 0 Then '' then new record
                dr = dt.NewRow
            Else '' existing record::: update
                dr = dt.Select("ID=" & intID.ToString)(0)
            End If
            dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr.Item("FY") = lblFY.Text
            dr.Item("ReturnType") = lblReturnType.Text
            dr.Item("PAN") = lblPAN.Text
            ' strType, not lblType, is written here, so the caller decides the section stored.
            dr.Item("Section") = strType
            dr.Item("Description") = sprOtherBifurcation_Sheet1.Cells(intRows, 1).Text
            dr.Item("Amount") = Val(sprOtherBifurcation_Sheet1.Cells(intRows, 2).Value)
            If intID = 0 Then
                dt.Rows.Add(dr)
            End If

        Next intRows

        Connect.UpdateDataSet(strQuery, dt)
        grpDetails10Other.Visible = False

L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : Save10OtherDetails " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnCancel10Other_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel10Other.Click
        ' Hides the panel without saving; grid edits stay until the next Load10OtherDetails
        ' rebinds it.
        grpDetails10Other.Visible = False
    End Sub

    Private Sub sprOtherBifurcation_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprOtherBifurcation_Sheet1.CellChanged
        ' A row or column index of -1 stands for a whole column or row rather than one cell, and
        ' is ignored.
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Only edits in the amount column (2) change the total.
        If e.Column = 2 Then
            CalculateOtherDetailsTotal()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the total from scratch on each call. The label starts empty, whose Val is 0, and
    ''' each amount is added to Val of the label text. Amounts 1500 and 2500, for example, give
    ''' "1500" and then "4000"; blank amount cells count as 0.
    ''' </summary>
    Private Sub CalculateOtherDetailsTotal()
        Dim intRows As Integer
        lblTotal.Text = ""
        For intRows = 0 To sprOtherBifurcation_Sheet1.NonEmptyRowCount - 1
            lblTotal.Text = Val(lblTotal.Text) + Val(sprOtherBifurcation_Sheet1.Cells(intRows, 2).Value)
        Next intRows
    End Sub

    ''' <summary>
    ''' When focus advances forward past the last cell, a row is appended so entry can go on without
    ''' a separate add-row step.
    ''' </summary>
    Private Sub sprOtherBifurcation_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOtherBifurcation.Advance
        If e.AdvanceNext Then
            sprOtherBifurcation_Sheet1.RowCount = sprOtherBifurcation_Sheet1.RowCount + 1

        End If
    End Sub

    ''' <summary>
    ''' Choosing a description in column 1 fills its section code into column 2; "Royalty on
    ''' patents", for example, sets 80RRB. The match is on exact text, so a description not among
    ''' these strings leaves column 2 as it was.
    ''' </summary>
    Private Sub sprDeduction_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeduction.ComboCloseUp
        Dim strValue As String
        Select Case e.Column
            Case 1 : 'Qualifying Section
                strValue = sprDeduction_Sheet1.Cells(e.Row, 1).Text
                Select Case strValue
                    Case "Mediclaim Insurance Premium" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80D"
                    Case "Maintenance & Treatment of Handicapped Dependent" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DD"
                    Case "Medical Treatment of Specified Disease" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80DDB"
                    Case "Repayment of Loan for Higher Education" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80E"
                    Case "Donations for Scientific Research or Rural Development" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GGA"
                    Case "Rent Paid for Residential Accomodtion" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80GG"

                    Case "Interest on Investments & Deposites" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80L"
                    Case "Permanent Physical Disability" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80U"
                    Case "Profits from industrial undertakings engaged in Infrastructure development, etc" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IA"
                    Case "Profits from industrial undertakings other than Infrastructure development" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80IB"
                    Case "Royalty income of aurthors of books other than text books" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80QQB"
                    Case "Royalty on patents" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80RRB"
                    Case "Donations to Certain Funds, Charitable Institutions" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80G"
                    Case "Interest on deposits in saving account." : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTA"
                    Case "Other Deduction under Chapter VIA" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "OTHERS"
                    Case "Deductions on Home Loan Interest for First Time Home Owners" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80EE"
                    Case "Additional contribution to NPS u/s 80CCD(1B)" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80CCD(1B)"
                    Case "Exemption of interest from banks, post office (senior citizens)" : sprDeduction_Sheet1.Cells(e.Row, 2).Text = "80TTB"
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text, but only when that cell is selected and not
    ''' locked.
    ''' </summary>
    Private Sub sprDeduction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDeduction.KeyDown
        Dim intRow As Integer = sprDeduction_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprDeduction_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprDeduction_Sheet1.IsSelected(intRow, intCol) And Not sprDeduction_Sheet1.Cells(intRow, intCol).Locked Then
                sprDeduction_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If
    End Sub

    Private Sub sprDeduction_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Only column 5, the deductible amount, affects the total; gross and qualifying amounts do
        ' not.
        If e.Column = 5 Then
            CalCulateDeductionTotal()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same running sum as CalculateOtherDetailsTotal, over column 5 into
    ''' txtDeductionTotal.
    ''' </summary>
    Private Sub CalCulateDeductionTotal()
        Dim shtRows As Int16
        txtDeductionTotal.Text = ""
        For shtRows = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
            txtDeductionTotal.Text = Val(txtDeductionTotal.Text) + Val(sprDeduction_Sheet1.Cells(shtRows, 5).Value)
        Next shtRows
    End Sub
    Private Sub btnCancelDeduction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeduction.Click
        grpDeduction.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike the section 10 save, SaveDeduction proceeds even when totals differ.
    ''' </summary>
    Private Sub btnSaveDeduction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeduction.Click
        SaveDeduction()

    End Sub

    ''' <summary>
    ''' Appends a row on forward advance past the end, as in sprOtherBifurcation_Advance.
    ''' </summary>
    Private Sub sprInvestment_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprInvestment.Advance
        If e.AdvanceNext Then
            sprInvestment_Sheet1.RowCount = sprInvestment_Sheet1.RowCount + 1

        End If
    End Sub

    ''' <summary>
    ''' Derives the section code from the end of the chosen description; text ending "80CCD(2)", for
    ''' example, sets 80CCD(2). Text that ends in none of the four checked codes falls back to 80C.
    ''' The suffixes do not overlap, since "80CCD(1)" ends in ")" and never matches "80CCD".
    ''' </summary>
    Private Sub sprInvestment_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprInvestment.ComboCloseUp
        If e.Column = 1 Then
            If sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCC") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCC"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(1)") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(1)"
            ElseIf sprInvestment_Sheet1.Cells(e.Row, 1).Text.EndsWith("80CCD(2)") Then
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80CCD(2)"
            Else
                sprInvestment_Sheet1.Cells(e.Row, 2).Text = "80C"
            End If
        End If
    End Sub

    Private Sub sprInvestment_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprInvestment_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Column 3 is the only amount in this grid, so it alone drives the total.
        If e.Column = 3 Then
            CalculateInvestmentTotal()
        End If
    End Sub
    ''' <summary>
    ''' Same running sum, over column 3 into txtInvestmentTotal.
    ''' </summary>
    Private Sub CalculateInvestmentTotal()
        Dim shtRows As Int16
        txtInvestmentTotal.Text = ""
        For shtRows = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            txtInvestmentTotal.Text = Val(txtInvestmentTotal.Text) + Val(sprInvestment_Sheet1.Cells(shtRows, 3).Value)
        Next shtRows
    End Sub
    ''' <summary>
    ''' Same Delete/Escape clearing as sprDeduction_KeyDown, for the investment grid.
    ''' </summary>
    Private Sub sprInvestment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprInvestment.KeyDown
        Dim intRow As Integer = sprInvestment_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprInvestment_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprInvestment_Sheet1.IsSelected(intRow, intCol) And Not sprInvestment_Sheet1.Cells(intRow, intCol).Locked Then
                sprInvestment_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads 80C-group investment rows for lblInvestmentEmployeePAN. Grid columns are ID(0),
    ''' DeductionFor(1), SectionID(2) and DeductibleAmount(3), padded to five rows like the other
    ''' grids.
    ''' </summary>
    Private Sub LoadInvestment()
        On Error GoTo L1
        Dim dt As New DataTable
        Dim strQuery As String
        DataGateway.CheckDatabaseConnection()

        strQuery = "Select ID,DeductionFor,SectionID,DeductibleAmount" & " From TDS_AnnualInvestment80CCE" & _
                   " Where AssesseeNo=" & lblAssesseeNo.Text & _
                   " And FY='" & SqlText(lblFY.Text) & "'" & _
                   " And ReturnType='" & SqlText(lblReturnType.Text) & "'" & _
                   " And PAN='" & SqlText(lblInvestmentEmployeePAN.Text) & "'"

        dt = Connect.GetTable(strQuery)
        sprInvestment_Sheet1.RowCount = 0
        sprInvestment_Sheet1.DataSource = dt
        If dt.Rows.Count < 5 Then
            sprInvestment_Sheet1.RowCount = 5

        End If
        CalculateInvestmentTotal()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : LoadInvestment" & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Mirrors SaveDeduction for TDS_AnnualInvestment80CCE. A total mismatch only warns, rows with
    ''' ID 0 are appended, and rows with an ID are updated in place.
    ''' </summary>
    Private Sub SaveInvestment()
        On Error GoTo L1
        If Not Val(txtInvestmentGiven.Text) = Val(txtInvestmentTotal.Text) Then
            MsgBox("Warning : Amount Given and the Total of Details given not match. Data will be save", MsgBoxStyle.Information)
        End If
        Dim strQuery As String
        Dim dt As New DataTable
        Dim dr As DataRow

        Dim intRows As Integer, intID As Integer
        DataGateway.CheckDatabaseConnection()
        strQuery = "Select *  From TDS_AnnualInvestment80CCE" & _
                   " Where AssesseeNo=" & lblAssesseeNo.Text & _
                   " And FY='" & SqlText(lblFY.Text) & "'" & _
                   " And ReturnType='" & SqlText(lblReturnType.Text) & "'" & _
                   " And PAN='" & SqlText(lblInvestmentEmployeePAN.Text) & "'"

        dt = Connect.GetTable(strQuery)
        For intRows = 0 To sprInvestment_Sheet1.NonEmptyRowCount - 1
            ' A blank ID cell gives 0 here too, so a row typed into padding is inserted rather
            ' than looked up.
            intID = Val(sprInvestment_Sheet1.Cells(intRows, 0).Value)
            If intID = 0 Then '' then new record
                dr = dt.NewRow
            Else '' existing record::: update
                dr = dt.Select("ID=" & intID.ToString)(0)
            End If
            dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr.Item("FY") = lblFY.Text
            dr.Item("ReturnType") = lblReturnType.Text
            dr.Item("PAN") = lblInvestmentEmployeePAN.Text
            dr.Item("DeductionFor") = sprInvestment_Sheet1.Cells(intRows, 1).Text
            dr.Item("SectionID") = sprInvestment_Sheet1.Cells(intRows, 2).Text
            dr.Item("DeductibleAmount") = Val(sprInvestment_Sheet1.Cells(intRows, 3).Value)
            If intID = 0 Then
                dt.Rows.Add(dr)
            End If

        Next intRows

        ' As in the other saves, the panel closes only when the update call returns without error.
        Connect.UpdateDataSet(strQuery, dt)
        grpInvestment.Visible = False

L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : SaveInvestment " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    Private Sub btnSaveInvestment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveInvestment.Click
        SaveInvestment()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes the investment panel without saving; grid edits stay until LoadInvestment rebinds
        ' it.
        grpInvestment.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes the active row of the bifurcation grid. A stored row (ID above 0) is removed from
    ''' the table straight away by its ID, not at the next save. A row never saved is only removed
    ''' from the grid. Either way the total is then recomputed.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        Dim strSql As String
        Dim intRows As Long

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The ID cell's Val is 0 for a blank or new row, which picks the grid-only branch.
            intRows = Val(sprOtherBifurcation_Sheet1.Cells(sprOtherBifurcation_Sheet1.ActiveRowIndex, 0).Value)
            If intRows > 0 Then
                DataGateway.CheckDatabaseConnection()

                strSql = "Delete From TDS_TDSOtherSalDetailsComputation" & " Where ID =" & intRows.ToString
                Connect.RunSql(strSql)
                sprOtherBifurcation_Sheet1.RemoveRows(sprOtherBifurcation_Sheet1.ActiveRowIndex, 1)
            Else
                sprOtherBifurcation_Sheet1.RemoveRows(sprOtherBifurcation_Sheet1.ActiveRowIndex, 1)
            End If
            CalculateOtherDetailsTotal()
        End If


    End Sub

    ''' <summary>
    ''' Same delete flow for the deduction grid and TDS_AnnualDedOtherChapVIA, with errors reported
    ''' through the L1 handler.
    ''' </summary>
    Private Sub DeleteRowToolDeduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolDeduction.Click
        On Error GoTo L1
        Dim strSql As String
        Dim intRows As Long

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            intRows = Val(sprDeduction_Sheet1.Cells(sprDeduction_Sheet1.ActiveRowIndex, 0).Value)
            If intRows > 0 Then
                DataGateway.CheckDatabaseConnection()

                strSql = "Delete From TDS_AnnualDedOtherChapVIA" & " Where ID =" & intRows.ToString
                Connect.RunSql(strSql)
                sprDeduction_Sheet1.RemoveRows(sprDeduction_Sheet1.ActiveRowIndex, 1)
            Else
                sprDeduction_Sheet1.RemoveRows(sprDeduction_Sheet1.ActiveRowIndex, 1)
            End If
            CalCulateDeductionTotal()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : DeleteRowToolDeduction_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Same delete flow for the investment grid and TDS_AnnualInvestment80CCE.
    ''' </summary>
    Private Sub DeleteRowToolInvestment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolInvestment.Click
        On Error GoTo L1
        Dim strSql As String
        Dim intRows As Long

        If MsgBox("Do you want to delete the selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            intRows = Val(sprInvestment_Sheet1.Cells(sprInvestment_Sheet1.ActiveRowIndex, 0).Value)
            If intRows > 0 Then
                DataGateway.CheckDatabaseConnection()
                strSql = "Delete From TDS_AnnualInvestment80CCE" & " Where ID =" & intRows.ToString
                Connect.RunSql(strSql)
                sprInvestment_Sheet1.RemoveRows(sprInvestment_Sheet1.ActiveRowIndex, 1)
            Else
                sprInvestment_Sheet1.RemoveRows(sprInvestment_Sheet1.ActiveRowIndex, 1)
            End If
            CalculateInvestmentTotal()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmInvestmentDetails : DeleteRowToolInvestment_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so text can sit inside a quoted SQL literal; "Employer's", for
    ''' example, becomes "Employer''s". A Nothing value is turned into an empty string rather than
    ''' raising.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Sub sprDetailsSummary_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDetailsSummary.CellClick

    End Sub

    ''' <summary>
    ''' On leaving the description column, the first character is upper-cased and the rest kept, so
    ''' "rent" becomes "Rent". Empty text is left alone, and On Error Resume Next skips any failure
    ''' in the rewrite.
    ''' </summary>
    Private Sub sprOtherBifurcation_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprOtherBifurcation.LeaveCell
        If e.Column = 1 Then
            If sprOtherBifurcation_Sheet1.Cells(e.Row, 1).Text = "" Then
            Else
                On Error Resume Next
                sprOtherBifurcation_Sheet1.Cells(e.Row, 1).Text = Strings.Left(sprOtherBifurcation_Sheet1.Cells(e.Row, 1).Text, 1).ToUpper() & sprOtherBifurcation_Sheet1.Cells(e.Row, 1).Text.Substring(1)
            End If

        End If
    End Sub

    Private Sub sprDeduction_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub

    Private Sub sprDetailsSummary_Sheet1_RowChanged(sender As Object, e As SheetViewEventArgs) Handles sprDetailsSummary_Sheet1.RowChanged

    End Sub

    ''' <summary>
    ''' Highlights the entered row in light blue and resets only the rows directly above and below
    ''' to white, which covers moving one row at a time.
    ''' </summary>
    Private Sub sprDetailsSummary_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprDetailsSummary.EnterCell
        sprDetailsSummary_Sheet1.Rows(e.Row).BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(251, Byte), Integer))
        If e.Row - 1 >= 0 Then sprDetailsSummary_Sheet1.Rows(e.Row - 1).BackColor = System.Drawing.Color.White
        ' The row below is reset only while it lies within NonEmptyRowCount.
        If e.Row + 1 <= sprDetailsSummary_Sheet1.NonEmptyRowCount - 1 Then sprDetailsSummary_Sheet1.Rows(e.Row + 1).BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Opens a fixed notification document through explorer; On Error Resume Next drops any failure
    ''' to launch it.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        Shell("explorer https://www.incometaxindia.gov.in/communications/notification/notification17_2018.pdf", AppWinStyle.MaximizedFocus)

    End Sub

End Class
