' Prepares the non-salary, non-residence entry form when it opens, and moves the cursor after a
' choice in certain drop-down grid cells. On load it sets up date cells in the grids, sizes the
' panels to the MDI parent and applies the index form's theme image. It then fills the branch and
' deductee lists and locks or unlocks grid cells by the financial-year text. The order of calls
' matters: LoadBranchCombo must run before cboBranch.SelectedIndex is set, because
' LoadDeducteeMaster filters by the text that index selects. The ComboCloseUp handler moves the
' active cell down one row for a fixed set of combo cells, unless blnShowTransaction is set.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    Private Sub frmNonSalaryNonResidence_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The flag stays raised while the combos and master data are filled. It is cleared again
        ' right after FillFromMaster, so the deductor, challan and transaction loads further down
        ' run with it False.
        blnFormLoad = True
        Me.BackColor = frmAssesseeIndex.BackColor

        ' One DateTimeCellType instance is built here and then assigned to five grid cells, so all
        ' of them share its format and defaults.
        Dim dt As New DateTimeCellType

        dt.DateTimeFormat = DateTimeFormat.UserDefined
        dt.CalendarDayFont = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        dt.CalendarSurroundingDaysColor = SystemColors.GrayText    'make surrounding days gray
        dt.DateTimeFormat = DateTimeFormat.UserDefined
        dt.EditorValue = DateTimeEditorValue.DateTime
        dt.TimeDefault = Date.Today
        dt.UserDefinedFormat = "dd/MM/yyyy"

        ' Sets the default date offered by the calendar from the current month. January goes back
        ' 3 months and February back 4; on 15 Feb that gives 15 Oct of the prior year. April,
        ' June, September and November go back 1 month, and December goes back 2. March, May,
        ' July, August and October keep today. AddMonths clamps the day, so 31 Dec gives 31 Oct.
        Select Case Date.Now.Month
            Case 1
                dt.DateDefault = Date.Now.AddMonths(-3)
            Case 2
                dt.DateDefault = Date.Now.AddMonths(-4)
            Case 4, 6, 9, 11
                dt.DateDefault = Date.Now.AddMonths(-1)
            Case 12
                dt.DateDefault = Date.Now.AddMonths(-2)
            Case Else
                dt.DateDefault = Date.Now
        End Select

        ' The shared date type goes to rows 0 and 1 of column 1 in the entry sheet, and to columns
        ' 14, 25 and 27 of row 0 in the challan sheet.
        sprEntry_Sheet1.Cells(0, 1).CellType = dt
        sprEntry_Sheet1.Cells(1, 1).CellType = dt
        sprChallan_Sheet1.Cells(0, 14).CellType = dt
        sprChallan_Sheet1.Cells(0, 25).CellType = dt
        sprChallan_Sheet1.Cells(0, 27).CellType = dt

        ' Widths are taken from MdiParent, so the form must be shown as an MDI child. If MdiParent
        ' is Nothing these lines throw.
        Panel2.Width = MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30

        Panel3.Width = MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30

        Panel4.Width = MdiParent.Width - 30
        sprChallan.Width = Panel3.Width - 30

        ' With theming on, the form, Panel1 and each listed button reuse the background image of
        ' the index form's btnImage, stretched where a layout is set.
        If blnNoTheme = False Then
            Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Me.BackgroundImageLayout = ImageLayout.Stretch

            Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            Panel1.BackgroundImageLayout = ImageLayout.Stretch

            btnCancel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCloseHelp.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnDownloadChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF10.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF11.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF12.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF4.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF5.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF6.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF7.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF8.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnF9.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnImportTextFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOk.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnOkDeductor.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnVerifyChallan.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        End If

        lblDeductorName.Text = strAssesseeName.ToUpper

        Call PopulateNatureOfPaymentist(False)
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' Clears cboBranch and puts "All" first, so the SelectedIndex = 0 below selects "All".
        Call LoadBranchCombo()

        cboQuarter.Text = "Q1" 'Quarter
        cboReturnType.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        cboDeducteeCode.SelectedIndex = 0

        ' Runs after the branch is set to "All", so the first deductee list covers every branch.
        Call LoadDeducteeMaster()
        Call FillFromMaster()

        blnFormLoad = False

        ' The checkbox simply mirrors the global PAN-verification setting on each load.
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        ' Financial years are compared as text. This works like a year comparison because each
        ' label has the fixed form "YYYY-YYYY". For example, "2022-2023" is less than "2023-2024"
        ' at the fourth character. From 2023-2024 on, rows 3 to 6 of column 11 are editable and
        ' white; earlier years lock them with a transparent background.
        If lblFY.Text >= "2023-2024" Then
            sprEntry_Sheet1.Cells(3, 11).Locked = False
            sprEntry_Sheet1.Cells(3, 11).BackColor = Color.White
            sprEntry_Sheet1.Cells(4, 11).Locked = False
            sprEntry_Sheet1.Cells(4, 11).BackColor = Color.White
            sprEntry_Sheet1.Cells(5, 11).Locked = False
            sprEntry_Sheet1.Cells(5, 11).BackColor = Color.White
            sprEntry_Sheet1.Cells(6, 11).Locked = False
            sprEntry_Sheet1.Cells(6, 11).BackColor = Color.White
        Else
            sprEntry_Sheet1.Cells(3, 11).Locked = True
            sprEntry_Sheet1.Cells(3, 11).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(4, 11).Locked = True
            sprEntry_Sheet1.Cells(4, 11).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(5, 11).Locked = True
            sprEntry_Sheet1.Cells(5, 11).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(6, 11).Locked = True
            sprEntry_Sheet1.Cells(6, 11).BackColor = Color.Transparent
        End If

        ' Same text comparison: from 2016-2017 on, rows 4 to 7 of column 5 are unlocked and white;
        ' before that they are locked and transparent.
        If lblFY.Text >= "2016-2017" Then
            sprEntry_Sheet1.Cells(4, 5).Locked = False
            sprEntry_Sheet1.Cells(4, 5).BackColor = Color.White
            sprEntry_Sheet1.Cells(5, 5).Locked = False
            sprEntry_Sheet1.Cells(5, 5).BackColor = Color.White
            sprEntry_Sheet1.Cells(6, 5).Locked = False
            sprEntry_Sheet1.Cells(6, 5).BackColor = Color.White
            sprEntry_Sheet1.Cells(7, 5).Locked = False
            sprEntry_Sheet1.Cells(7, 5).BackColor = Color.White
        Else
            sprEntry_Sheet1.Cells(4, 5).Locked = True
            sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(5, 5).Locked = True
            sprEntry_Sheet1.Cells(5, 5).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(6, 5).Locked = True
            sprEntry_Sheet1.Cells(6, 5).BackColor = Color.Transparent
            sprEntry_Sheet1.Cells(7, 5).Locked = True
            sprEntry_Sheet1.Cells(7, 5).BackColor = Color.Transparent
        End If


        Call LoadDeductorInfo()
        Call CheckChallanBankMasterTable()
        Call FillBankCombo()
        Call LoadChallanDetails()
        Call LoadAllTransaction(False)

        ' From 2018-2019 on, the cess caption reads "Health & Edu. Cess" in both the entry row
        ' label and challan column 6; earlier years show "Edu. Cess".
        If lblFY.Text >= "2018-2019" Then
            sprEntry_Sheet1.Cells(5, 2).Text = "   Health & Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Health & Edu. Cess"
        Else
            sprEntry_Sheet1.Cells(5, 2).Text = "   Edu. Cess"
            sprChallan_Sheet1.Columns(6).Label = "Edu. Cess"
        End If

        ' Appends the assessee name to the caption, so each load adds it once to the designer
        ' title.
        Me.Text = Me.Text & "- " & strAssesseeName

        blnFormLoad = False
    End Sub

    ''' <summary>
    ''' Rebuilds the branch list: "All" first, then each distinct non-blank Branch for this assessee
    ''' under form 27Q. A null Branch is turned into "" and skipped. AssesseeNo is placed unquoted
    ''' into the SQL, so lblAssesseeNo.Text must hold a numeric value.
    ''' </summary>
    Private Sub LoadBranchCombo()
        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")

        Dim strSqlString As String = ""
        strSqlString = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27Q'"
        ' The same SQL text is run through a SqlClient or a MySQL reader, chosen by blnIsMySql.
        ' Each reader is closed after its loop.
        Call CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim oSDR As SqlClient.SqlDataReader
            oSDR = GetReader(strSqlString)
            Do While oSDR.Read
                If IIf(IsDBNull(oSDR.Item("Branch")) = True, "", oSDR.Item("Branch")) <> "" Then cboBranch.Items.Add(IIf(IsDBNull(oSDR.Item("Branch")) = True, "", oSDR.Item("Branch")))
            Loop
            oSDR.Close()
        Else
            Dim oMySDR As MySql.Data.MySqlClient.MySqlDataReader
            oMySDR = GetReaderMysql(strSqlString)
            Do While oMySDR.Read
                If IIf(IsDBNull(oMySDR.Item("Branch")) = True, "", oMySDR.Item("Branch")) <> "" Then cboBranch.Items.Add(IIf(IsDBNull(oMySDR.Item("Branch")) = True, "", oMySDR.Item("Branch")))
            Loop
            oMySDR.Close()
        End If
    End Sub

    ''' <summary>
    ''' Chooses one of several query texts. A branch filter is added only when cboBranch holds a
    ''' real branch, not "All", empty or "(Blank)". Hidden deductees are excluded unless the
    ''' checkbox is ticked, and a null HideFlag counts as 0 through Isnull on SQL Server or Ifnull
    ''' on MySQL. Single quotes in the branch name are doubled so the literal stays intact.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        Dim strSqlString As String = ""

        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            If chkDeducteeListWithHiddenDeductee.Checked = True Then 'View all deductees, irrespective of whether the deductee is hidden or not
                strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Isnull(HideFlag,0)=0 Order by DeducteeName"
                Else
                    strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Ifnull(HideFlag,0)=0 Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Isnull(HideFlag,0)=0 Order by DeducteeName"
                Else
                    strSqlString = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,EmailID,ContactNo,Address1,Address2,Address3,PIN,TIN from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='27Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And Ifnull(HideFlag,0)=0 Order by DeducteeName"
                End If
            End If
        End If

        ' The result is kept in the form field dtPAN, so later code sees the same deductee rows
        ' that feed the combo.
        dtPAN = GetTable(strSqlString)


        ' The name combo is not editable; typing searches on several characters and suggests from
        ' the list items.
        Dim [cType] As New ComboBoxCellType, cType1 As New ComboBoxCellType
        [cType].Editable = False
        [cType].AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        [cType].AutoCompleteMode = AutoCompleteMode.SuggestAppend
        [cType].AutoCompleteSource = AutoCompleteSource.ListItems
        [cType].ListWidth = 300
        [cType].MaxDrop = 25

        ' Arrays are sized to the row count. With zero rows the bounds are 0 To -1, which gives
        ' empty arrays and an empty combo.
        Dim strList(0 To dtPAN.Rows.Count - 1) As String, strItemData(0 To dtPAN.Rows.Count - 1) As String
        Dim iBind As Integer = 0

        ' Row i of dtPAN gives both the shown name and its ID at index i, so the two arrays stay
        ' aligned. A null becomes "".
        For iBind = 0 To dtPAN.Rows.Count - 1
            strList(iBind) = IIf(IsDBNull(dtPAN.Rows(iBind).Item("DeducteeName")) = True, "", dtPAN.Rows(iBind).Item("DeducteeName"))
            strItemData(iBind) = IIf(IsDBNull(dtPAN.Rows(iBind).Item("ID")) = True, "", dtPAN.Rows(iBind).Item("ID"))
        Next iBind

        [cType].Items = strList
        [cType].ItemData = strItemData
        ' With ItemData as the editor value, the cell's value is the deductee ID, not the
        ' displayed name.
        [cType].EditorValue = EditorValue.ItemData
        sprEntry_Sheet1.Cells(2, 1).CellType = [cType]
    End Sub

    ''' <summary>
    ''' After a drop-down closes, moves the active cell one row down in the same column. This
    ''' applies only to column 1 rows 2, 3, 4 and 6, column 3 row 1, and column 5 rows 1 and 2;
    ''' other cells are left alone. The new row comes from ActiveRowIndex, not e.Row. The handler
    ''' does nothing while blnShowTransaction is True.
    ''' </summary>
    Private Sub sprEntry_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ComboCloseUp
        If blnShowTransaction Then Exit Sub
        Select Case e.Column
            Case 1
                Select Case e.Row
                    Case 2, 3, 4, 6
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 1)
                    Case Else
                        Exit Sub
                End Select

            Case 3
                Select Case e.Row
                    Case 1
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 3)
                    Case Else
                        Exit Sub
                End Select

            Case 5
                Select Case e.Row
                    Case 1, 2
                        sprEntry_Sheet1.SetActiveCell(sprEntry_Sheet1.ActiveRowIndex + 1, 5)
                    Case Else
                        Exit Sub
                End Select
        End Select

    End Sub

End Class
