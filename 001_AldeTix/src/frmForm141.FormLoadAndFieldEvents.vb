' Loads and edits the payment details and party fields of a Form 26QB entry for the current
' assessee. frmForm141_Load checks the detail tables and skins the controls with the shared
' background image. It then fills the buyer and seller combos from TDS_DeducteeDetails and copies
' the financial year from frmAssesseeIndex before setting the month, which drives the due-date
' logic. Edits in the payment grid recompute each row's tax and the totals, and the TextChanged
' handlers carry those totals on into the total payment and its amount in words. Most routines use
' On Error GoTo L1, which shows a message box and resumes at L0 to leave the routine.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports OpenQA.Selenium
Imports OpenQA.Selenium.PhantomJS
Imports FarPoint.Win.Spread.CellType
Imports AldeTix.Water27D
Imports OpenQA.Selenium.Support.UI

Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the payment grid with the stored rows that match the challan chosen in cboChallanList.
    ''' That text must hold at least three "|"-separated parts: month, transferee PAN and transferor
    ''' PAN. Text without "|" leaves the grid cleared to two blank rows and returns without
    ''' querying.
    ''' </summary>
    Private Sub LoadForm26QBDetails()
        Dim strSQL As String
        On Error GoTo L1
        Dim dtGrid As New DataTable
        ' Setting RowCount to 0 first drops every existing row and its contents, so the next line
        ' yields two fresh empty rows rather than keeping stale values.
        sprPaymentDetails_Sheet1.RowCount = 0
        sprPaymentDetails_Sheet1.RowCount = 2
        If cboChallanList.Text.Contains("|") Then
            ' The non-MySQL branch quotes the table name, which contains spaces, in square
            ' brackets, and the MySQL branch uses backticks; otherwise the statements are the
            ' same.
            If blnIsMySql = False Then
                ' Each split part is trimmed and has single quotes doubled before going into the
                ' literal. For example, "Apr | AAAAA0000A | BBBBB0000B" filters ForMonth='Apr',
                ' TransfereePAN='AAAAA0000A' and TransferorPAN='BBBBB0000B'.
                strSQL = "Select * From [Form 26QB Details] Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Trim(cboChallanList.Text.Split("|")(0)), "'", "''") & "'" & " And TransfereePAN='" & Replace(Trim(cboChallanList.Text.Split("|")(1)), "'", "''") & "'" & " And TransferorPAN='" & Replace(Trim(cboChallanList.Text.Split("|")(2)), "'", "''") & "'"

            Else
                strSQL = "Select * From `Form 26QB Details` Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(Trim(cboChallanList.Text.Split("|")(0)), "'", "''") & "'" & " And TransfereePAN='" & Replace(Trim(cboChallanList.Text.Split("|")(1)), "'", "''") & "'" & " And TransferorPAN='" & Replace(Trim(cboChallanList.Text.Split("|")(2)), "'", "''") & "'"

            End If
        Else
            Exit Sub
        End If
        dtGrid = Connect.GetTable(strSQL)
        If dtGrid.Rows.Count > 0 Then
            Dim dr As DataRow
            For r = 0 To dtGrid.Rows.Count - 1
                dr = dtGrid.Rows(r)
                ' The grid starts with two rows, and each stored row past the second adds one
                ' more, so three matching rows end with RowCount 3.
                If r >= sprPaymentDetails_Sheet1.RowCount Then
                    sprPaymentDetails_Sheet1.RowCount += 1
                End If
                ' Val turns a NULL (mapped to "") into 0, so the numeric columns 0, 2 and 3 show
                ' "0" while the date columns 1 and 4 stay blank.
                sprPaymentDetails_Sheet1.Cells(r, 0).Text = Val(IIf(IsDBNull(dr("AmtPaid")) = True, "", dr("AmtPaid")))
                sprPaymentDetails_Sheet1.Cells(r, 1).Text = IIf(IsDBNull(dr("DateOfPayment")) = True, "", dr("DateOfPayment"))
                sprPaymentDetails_Sheet1.Cells(r, 2).Text = Val(IIf(IsDBNull(dr("Rate")) = True, "", dr("Rate")))
                sprPaymentDetails_Sheet1.Cells(r, 3).Text = Val(IIf(IsDBNull(dr("AmountOfTaxDeducted")) = True, "", dr("AmountOfTaxDeducted")))
                sprPaymentDetails_Sheet1.Cells(r, 4).Text = IIf(IsDBNull(dr("DateOfDeduction")) = True, "", dr("DateOfDeduction"))

            Next
        End If
L0:
        Exit Sub
L1:
        ' After the message, Resume L0 exits, and any rows already written stay in the grid.
        MsgBox("Error at frmForm141: Load [Form 26QB Details]" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub frmForm141_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim intLeft As Short, intTop As Short
        On Error GoTo L1
        ' The table checks run before anything else here queries the database.
        Me.MdiParent = MDIParent1
        checkForm26QBDetailsTable()
        checkForm26QBTable()
        Dim im As FarPoint.Win.Spread.InputMap
        im = New FarPoint.Win.Spread.InputMap
        ' The grid's focused input map gets F2 bound to StartEditing, so F2 opens the active cell
        ' for editing.
        im = sprPaymentDetails.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        tab26QB.Width = MDIParent1.Width - 30
        txtDepositDate.Text = Date.Today.ToString("dd/MM/yyyy")
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewPrintTable.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnEPaymentSubSequent.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDemandPayment.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdFill1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        cmdFill2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab26QB.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        tab26QB.BackgroundImageLayout = ImageLayout.Stretch
        ' Lets pending paint messages run so the skinned form shows before the master lists are
        ' queried.
        Application.DoEvents()
        LoadBuyerMaster()
        LoadSellerMaster()
        ' lblFY is set before the month because Load26QBduedate reads the first and last four
        ' characters of this label.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' MonthName with True gives the abbreviated name, for example month 5 gives "May", which
        ' is what Load26QBduedate compares against under a culture with English abbreviations.
        cboMonth.Text = MonthName(Date.Today.Month, True)
        GetMargin("Form26QB", intLeft, intTop)
        ' Writing the margins fires txtLeft/txtTop TextChanged, which sets blnMarginChange, so the
        ' flag is reset to False just after to show the loaded values as unedited.
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        blnMarginChange = False
        Me.Text = Me.Text + "- " + strAssesseeName
L0:
        ' Clears the flag again on this path too, so after an error the margin boxes are still not
        ' marked as edited.
        blnMarginChange = False
        Exit Sub
L1:
        MsgBox("Error at frmForm141_Load :  " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Loads the transferee (buyer) deductees for this assessee into cboBuyerList and keeps the
    ''' table in dtBuyerMaster.
    ''' </summary>
    Private Sub LoadBuyerMaster()
        On Error GoTo L1
Application.DoEvents()
        Dim strSQL As String, dsTemp As New DataSet
        dtBuyerMaster = New DataTable
        'Buyer = Transferee here 
        If blnIsMySql = False Then
            ' ISNULL here and IFNULL in the MySQL branch treat a NULL HideFlag as 0, so only
            ' unhidden rows come back, ordered by name.
            strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo='26QB' And DeducteeType='Transfrree/Payer/Buyer' And ISNULL(HideFlag,0) = 0  Order by DeducteeName"

        Else
            strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo='26QB' And DeducteeType='Transfrree/Payer/Buyer' And IFNULL(HideFlag,0) = 0  Order by DeducteeName"

        End If
        dtBuyerMaster = Connect.GetTable(strSQL)
        ' With no matching rows the combo's DataSource is left as it was.
        If dtBuyerMaster.Rows.Count > 0 Then
            cboBuyerList.DataSource = dtBuyerMaster
            cboBuyerList.DisplayMember = dtBuyerMaster.Columns("DeducteeName").ColumnName
            ' Binding selects the first item, so the index is reset to -1 to leave no buyer
            ' preselected.
            cboBuyerList.SelectedIndex = -1

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm141  : LoadBuyerMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same steps as LoadBuyerMaster for the transferor (seller) deductees, bound to cboSellerList
    ''' and kept in dtSellerMaster.
    ''' </summary>
    Private Sub LoadSellerMaster()
        Dim strSQL As String
        On Error GoTo L1
        dtSellerMaster = New DataTable
Application.DoEvents()
        'Seller = Transferor here 
        If blnIsMySql = False Then
            strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo='26QB' And DeducteeType='Transferor/Payee/Seller' And ISNULL(HideFlag,0) = 0  Order by DeducteeName"

        Else
            strSQL = "Select * From TDS_DeducteeDetails Where AssesseeNo =" & lnAssesseeNo.ToString & " And FormNo='26QB' And DeducteeType='Transferor/Payee/Seller' And IFNULL(HideFlag,0) = 0  Order by DeducteeName"

        End If
Application.DoEvents()
        dtSellerMaster = Connect.GetTable(strSQL)
        If dtSellerMaster.Rows.Count > 0 Then
            cboSellerList.DataSource = dtSellerMaster
            cboSellerList.DisplayMember = dtSellerMaster.Columns("DeducteeName").ColumnName
            cboSellerList.SelectedIndex = -1
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm141  : LoadSellerMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' A month change reloads the challan list and recomputes the due date; errors from either
    ''' call, including from Load26QBduedate, which has no handler, reach L1 here.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        On Error GoTo L1
        LoadList()
        Load26QBduedate()
L0:
        Exit Sub
L1:
        MsgBox("Error at cboMonth_SelectedIndexChanged :  " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Sets the due date to the last day of the month after cboMonth. The year comes from the last
    ''' four characters of lblFY for Jan, Feb, Mar and Dec, and from the first four for Apr to Nov.
    ''' For example, "Dec" gives "31/01/" plus the later year, and "Apr" gives "31/05/" plus the
    ''' earlier year. Month text matching none of the branches leaves msk26QBduedate unchanged.
    ''' </summary>
    Private Sub Load26QBduedate()
        ' The actual date is reset to today on every month change.
        mskActualdate.Text = Format(System.DateTime.Now, "dd/MM/yyyy")
        If cboMonth.Text = "Jan" Then
            ' February's end day depends on whether the later FY year is a leap year; CInt throws
            ' if those four characters are not numeric.
            If Date.IsLeapYear(CInt(Strings.Right(lblFY.Text, 4))) Then
                msk26QBduedate.Text = "29/02/" & Strings.Right(lblFY.Text, 4)
            Else
                msk26QBduedate.Text = "28/02/" & Strings.Right(lblFY.Text, 4)
            End If
        ElseIf cboMonth.Text = "Feb" Then
            msk26QBduedate.Text = "31/03/" & Strings.Right(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Mar" Then
            msk26QBduedate.Text = "30/04/" & Strings.Right(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Apr" Then
            msk26QBduedate.Text = "31/05/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "May" Then
            msk26QBduedate.Text = "30/06/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Jun" Then
            msk26QBduedate.Text = "31/07/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Jul" Then
            msk26QBduedate.Text = "31/08/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Aug" Then
            msk26QBduedate.Text = "30/09/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Sep" Then
            msk26QBduedate.Text = "31/10/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Oct" Then
            msk26QBduedate.Text = "30/11/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Nov" Then
            msk26QBduedate.Text = "31/12/" & Strings.Left(lblFY.Text, 4)
        ElseIf cboMonth.Text = "Dec" Then
            msk26QBduedate.Text = "31/01/" & Strings.Right(lblFY.Text, 4)
        End If
    End Sub

    Private Sub txtTDS_GotFocus(sender As Object, e As EventArgs) Handles txtTDS.GotFocus
        txtTDS.SelectAll()
    End Sub

    Private Sub txtTDS_TextChanged(sender As Object, e As EventArgs) Handles txtTDS.TextChanged
        ' Val reads only the leading number of each box and gives 0 for blank or non-numeric text,
        ' so TDS "1500", interest "" and fee "200" give 1700. The total's own TextChanged then
        ' refreshes the amount in words.
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub

    Private Sub txtInterest_GotFocus(sender As Object, e As EventArgs) Handles txtInterest.GotFocus
        txtInterest.SelectAll()
    End Sub

    Private Sub txtInterest_TextChanged(sender As Object, e As EventArgs) Handles txtInterest.TextChanged
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub

    Private Sub txtFee_GotFocus(sender As Object, e As EventArgs) Handles txtFee.GotFocus
        txtFee.SelectAll()
    End Sub

    Private Sub txtFee_TextChanged(sender As Object, e As EventArgs) Handles txtFee.TextChanged
        txtTotalPayment.Text = Val(txtTDS.Text) + Val(txtInterest.Text) + Val(txtFee.Text)
    End Sub

    Private Sub sprPaymentDetails_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprPaymentDetails_Sheet1.CellChanged
        ' An edit to amount paid (column 0) or deduction date (column 4) recomputes that row's
        ' tax. The rate comes from the payment date in column 1, not from the column that changed.
        If e.Column = 0 Or e.Column = 4 Then
            txtTotalAmtPaid.Text = 0
            ' NonEmptyRowCount covers rows up to the last non-empty one, so blank trailing rows
            ' are not summed.
            For r As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTotalAmtPaid.Text = Val(txtTotalAmtPaid.Text) + Val(sprPaymentDetails_Sheet1.Cells(r, 0).Value)
            Next
            Dim dblrate As Double, dblAmt As Double, dblRatePer As Double
            sprPaymentDetails_Sheet1.Cells(e.Row, 2).Value = 1
            dblAmt = Val(sprPaymentDetails_Sheet1.Cells(e.Row, 0).Value)
            ' The rate defaults to 1%, and only a parsable payment date inside the hard-coded
            ' window lowers it to 0.75%. For example, an amount of 5000000 gives 50000 at 1% and
            ' 37500 at 0.75%.
            dblRatePer = 0.01
            If IsDate(sprPaymentDetails_Sheet1.Cells(e.Row, 1).Text) Then
                ' CDate parses these "dd/MM/yyyy" strings with the current culture, so the
                ' comparison depends on a day-first date setting.
                If CDate(sprPaymentDetails_Sheet1.Cells(e.Row, 1).Text) >= CDate("14/05/2020") And CDate(sprPaymentDetails_Sheet1.Cells(e.Row, 1).Text) <= CDate("31/03/2021") Then
                    dblRatePer = 0.0075
                End If
            End If


            ' Tax is rounded to two decimals before being stored and summed into txtTDS.
            sprPaymentDetails_Sheet1.Cells(e.Row, 3).Value = Math.Round(dblAmt * dblRatePer, 2)
            txtTDS.Text = 0
            For r As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTDS.Text = Val(txtTDS.Text) + Val(sprPaymentDetails_Sheet1.Cells(r, 3).Value)
            Next
            ' The exact Double comparison works because dblRatePer only ever holds one of the two
            ' literals assigned above.
            If dblRatePer = 0.0075 Then
                sprPaymentDetails_Sheet1.Cells(e.Row, 2).Value = 0.75
                ' txtTDSPer reflects only the rate of the row just edited, not of every row.
                txtTDSPer.Text = 0.75
            Else
                sprPaymentDetails_Sheet1.Cells(e.Row, 2).Value = 1
                txtTDSPer.Text = 1
            End If

        End If
        ' A direct edit of the tax column re-sums txtTDS without touching the rate or the amount
        ' total.
        If e.Column = 3 Then
            txtTDS.Text = 0
            For r As Integer = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
                txtTDS.Text = Val(txtTDS.Text) + Val(sprPaymentDetails_Sheet1.Cells(r, 3).Value)
            Next
        End If
    End Sub


    Private Sub sprPaymentDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles sprPaymentDetails.KeyDown
        Dim r As Integer = sprPaymentDetails_Sheet1.ActiveRowIndex
        Dim c As Integer = sprPaymentDetails_Sheet1.ActiveColumnIndex
        ' Delete or Escape clears the active cell only if it is selected and unlocked; Enter is
        ' caught but does nothing.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPaymentDetails_Sheet1.IsSelected(r, c) = True And sprPaymentDetails_Sheet1.Cells(r, c).Locked = False Then sprPaymentDetails_Sheet1.Cells(r, c).ResetText()
        ElseIf e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub cboPayementType_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPayementType.KeyDown
        ' Delete clears the combo's selection; the same pattern repeats for each combo below.
        If e.KeyCode = Keys.Delete Then
            cboPayementType.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPropertype_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPropertype.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPropertype.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboPropertyState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPropertyState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPropertyState.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransferee_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransferee.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransferee.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransfereePANCategory_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransfereePANCategory.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransfereePANCategory.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransfereeState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransfereeState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransfereeState.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransferor_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransferor.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransferor.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransferorPANCategory_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransferorPANCategory.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransferorPANCategory.SelectedIndex = -1
        End If
    End Sub

    Private Sub cboTransferorState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTransferorState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboTransferorState.SelectedIndex = -1
        End If
    End Sub

    Private Sub txtLeft_GotFocus(sender As Object, e As EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        ' Marks the margin as edited by the user; frmForm141_Load resets this after filling the
        ' boxes itself.
        blnMarginChange = True
    End Sub
    Private Sub txtTop_GotFocus(sender As Object, e As EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtAckNo_GotFocus(sender As Object, e As EventArgs) Handles txtAckNo.GotFocus
        ' Selecting all text on focus lets typing replace the old value; the same handler repeats
        ' for each text box below.
        txtAckNo.SelectAll()
    End Sub

    Private Sub txtAgreementDate_GotFocus(sender As Object, e As EventArgs) Handles txtAgreementDate.GotFocus
        txtAgreementDate.SelectAll()
    End Sub

    Private Sub txtAmtInWords_GotFocus(sender As Object, e As EventArgs) Handles txtAmtInWords.GotFocus
        txtAmtInWords.SelectAll()
    End Sub

    Private Sub txtDepositDate_GotFocus(sender As Object, e As EventArgs) Handles txtDepositDate.GotFocus
        txtDepositDate.SelectAll()
    End Sub

    Private Sub txtPropertyCity_GotFocus(sender As Object, e As EventArgs) Handles txtPropertyCity.GotFocus
        txtPropertyCity.SelectAll()
    End Sub

    Private Sub txtPropertyFlat_GotFocus(sender As Object, e As EventArgs) Handles txtPropertyFlat.GotFocus
        txtPropertyFlat.SelectAll()
    End Sub

    Private Sub txtPropertyPIN_GotFocus(sender As Object, e As EventArgs) Handles txtPropertyPIN.GotFocus
        txtPropertyPIN.SelectAll()
    End Sub

    Private Sub txtPropertyPremises_GotFocus(sender As Object, e As EventArgs) Handles txtPropertyPremises.GotFocus
        txtPropertyPremises.SelectAll()
    End Sub

    Private Sub txtPropertyRoad_GotFocus(sender As Object, e As EventArgs) Handles txtPropertyRoad.GotFocus
        txtPropertyRoad.SelectAll()
    End Sub

    Private Sub txtTDSPer_GotFocus(sender As Object, e As EventArgs) Handles txtTDSPer.GotFocus
        txtTDSPer.SelectAll()
    End Sub

    Private Sub txtTotalAmtPaid_GotFocus(sender As Object, e As EventArgs) Handles txtTotalAmtPaid.GotFocus
        txtTotalAmtPaid.SelectAll()
    End Sub

    Private Sub txtTotalConsideration_GotFocus(sender As Object, e As EventArgs) Handles txtTotalConsideration.GotFocus
        txtTotalConsideration.SelectAll()
    End Sub

    ''' <summary>
    ''' This box uses the Enter event rather than GotFocus, to the same effect.
    ''' </summary>
    Private Sub txtTotalPayment_Enter(sender As Object, e As EventArgs) Handles txtTotalPayment.Enter
        txtTotalPayment.SelectAll()
    End Sub

    Private Sub txtTransfereeCity_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeCity.GotFocus
        txtTransfereeCity.SelectAll()
    End Sub

    Private Sub txtTransfereeEmail_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeEmail.GotFocus
        txtTransfereeEmail.SelectAll()
    End Sub

    Private Sub txtTransfereeFlat_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeFlat.GotFocus
        txtTransfereeFlat.SelectAll()
    End Sub

    Private Sub txtTransfereeFullName_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeFullName.GotFocus
        txtTransfereeFullName.SelectAll()
    End Sub

    Private Sub txtTransfereeMobileNo_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeMobileNo.GotFocus
        txtTransfereeMobileNo.SelectAll()
    End Sub

    Private Sub txtTransfereePAN_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereePAN.GotFocus
        txtTransfereePAN.SelectAll()
    End Sub

    Private Sub txtTransfereePIN_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereePIN.GotFocus
        txtTransfereePIN.SelectAll()
    End Sub

    Private Sub txtTransfereePremises_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereePremises.GotFocus
        txtTransfereePremises.SelectAll()
    End Sub

    Private Sub txtTransfereeRoad_GotFocus(sender As Object, e As EventArgs) Handles txtTransfereeRoad.GotFocus
        txtTransfereeRoad.SelectAll()
    End Sub

    Private Sub txtTransferorCity_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorCity.GotFocus
        txtTransferorCity.SelectAll()
    End Sub

    Private Sub txtTransferorEmail_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorEmail.GotFocus
        txtTransferorEmail.SelectAll()
    End Sub

    Private Sub txtTransferorFlat_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorFlat.GotFocus
        txtTransferorFlat.SelectAll()
    End Sub

    Private Sub txtTransferorFullName_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorFullName.GotFocus
        txtTransferorFullName.SelectAll()
    End Sub

    Private Sub txtTransferorMobileNo_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorMobileNo.GotFocus
        txtTransferorMobileNo.SelectAll()
    End Sub

    Private Sub txtTransferorPAN_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorPAN.GotFocus
        txtTransferorPAN.SelectAll()
    End Sub

    Private Sub txtTransferorPIN_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorPIN.GotFocus
        txtTransferorPIN.SelectAll()
    End Sub

    Private Sub txtTransferorPremises_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorPremises.GotFocus
        txtTransferorPremises.SelectAll()
    End Sub

    Private Sub txtTransferorRoad_GotFocus(sender As Object, e As EventArgs) Handles txtTransferorRoad.GotFocus
        txtTransferorRoad.SelectAll()
    End Sub

    Private Sub txtTotalPayment_TextChanged(sender As Object, e As EventArgs) Handles txtTotalPayment.TextChanged
        ' CLng rounds half to even, so a total of 1700.5 is spelled as 1700, and non-numeric text
        ' gives 0.
        txtAmtInWords.Text = AmtToWords(CLng(Val(txtTotalPayment.Text)))
    End Sub

    ''' <summary>
    ''' Copies the assessee's own details from frmAssesseeIndex into the transferee fields. On Error
    ''' Resume Next lets any failing assignment be skipped while the rest still run.
    ''' </summary>
    Private Sub cmdFill1_Click(sender As Object, e As EventArgs) Handles cmdFill1.Click
        On Error Resume Next

        If CheckPan(frmAssesseeIndex.txtPAN.Text) Then
            txtTransfereePAN.Text = frmAssesseeIndex.txtPAN.Text
        Else
            ' A PAN that fails CheckPan is replaced with ten underscores instead of being copied.
            txtTransfereePAN.Text = "__________"
        End If
        txtTransfereeFullName.Text = strAssesseeName

        txtTransfereePremises.Text = frmAssesseeIndex.txtPremises.Text
        txtTransfereeFlat.Text = frmAssesseeIndex.txtFlat.Text

        txtTransfereeRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtTransfereeCity.Text = frmAssesseeIndex.txtCity.Text
        cboTransfereeState.Text = frmAssesseeIndex.cboState.Text
        txtTransfereePIN.Text = frmAssesseeIndex.mskPIN.Text
        txtTransfereeEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtTransfereeMobileNo.Text = frmAssesseeIndex.txtMobile1.Text
    End Sub
End Class
