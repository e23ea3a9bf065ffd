' Fills a Form 28A entry screen for one assessee and assessment year from the TDS_Form28A table,
' and resets that screen to blanks. The Load handler copies colours and images from
' frmAssesseeIndex, binds F2 to cell editing in both spread grids, and calls the three Form 28A
' table checks. It also fills the year list and reads the print margins. LoadForm28A reads the row
' matching lnAssesseeNo and the year text in cboAssessmentYear, so that combo must already hold a
' year. ClearForm empties the boxes and grids and puts back the case, place and date defaults that
' Load also sets.
Imports System.Windows.Forms.Keys
Imports System.Math

Partial Public Class frmForm28A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the first matching TDS_Form28A row into the text boxes. Text columns are shown as
    ''' stored, date columns pass an IsDate test first, and amount columns go through Val.
    ''' </summary>
    Private Sub LoadForm28A()
        ' Any runtime error jumps to PROC_ERR, which shows Err.Description and resumes at
        ' PROC_EXIT. Boxes filled before the failing line keep their new values.
        On Error GoTo PROC_ERR

        Dim rsTemp As DataTable
        Dim SqlStmt As String

        rsTemp = New DataTable

        ' The connection check and the TDS_Form28A table check both run before the SELECT is built
        ' and sent.
        Call DataGateway.CheckDatabaseConnection()
        Call checkForm28ATable()


        ' lnAssesseeNo goes in unquoted as a number, while the year text is wrapped in quotes with
        ' each embedded quote doubled. For example, year "2024-2025" gives AY ='2024-2025'.
        SqlStmt = "Select * From TDS_Form28A Where AssesseeNo = " & lnAssesseeNo.ToString & " And AY ='" & cboAssessmentYear.Text.Replace("'", "''") & "'"
        rsTemp = Connect.GetTable(SqlStmt)

        ' Only row 0 is read. When no row matches, nothing is assigned, so every box keeps
        ' whatever it held before the call.
        If rsTemp.Rows.Count > 0 Then

            ' IIf evaluates both branches before choosing, and a DBNull column becomes an empty
            ' string here.
            txtAODetails.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("AODetails")), "", rsTemp.Rows(0).Item("AODetails"))
            txtCase.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("Cases")), "", rsTemp.Rows(0).Item("Cases"))
            txtNoticeAY.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("NoticeAY")), "", rsTemp.Rows(0).Item("NoticeAY"))

            ' A null date becomes "", which IsDate rejects, so the box gets the "__/__/____" mask
            ' placeholder. A stored value that is not a date gets the same placeholder.
            If IsDate(IIf(IsDBNull(rsTemp.Rows(0).Item("NoticeDate")), "", rsTemp.Rows(0).Item("NoticeDate"))) Then
                txtNoticeDate.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("NoticeDate")), "", rsTemp.Rows(0).Item("NoticeDate"))
            Else
                txtNoticeDate.Text = "__/__/____"
            End If

            If IsDate(IIf(IsDBNull(rsTemp.Rows(0).Item("ServiceDate")), "", rsTemp.Rows(0).Item("ServiceDate"))) Then
                txtServiceDate.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("ServiceDate")), "", rsTemp.Rows(0).Item("ServiceDate"))
            Else
                txtServiceDate.Text = "__/__/____"
            End If

            txtRespectAY.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("RespectAY")), "", rsTemp.Rows(0).Item("RespectAY"))

            If IsDate(IIf(IsDBNull(rsTemp.Rows(0).Item("FiledOn")), "", rsTemp.Rows(0).Item("FiledOn"))) Then
                mskFiledOn.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("FiledOn")), "", rsTemp.Rows(0).Item("FiledOn"))
            Else
                mskFiledOn.Text = "__/__/____"
            End If

            ' Unlike the text columns, a null RelevantAY is replaced by 0, so the box shows "0"
            ' rather than staying blank.
            txtRelevantAY.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("RelevantAY")), 0, rsTemp.Rows(0).Item("RelevantAY"))
            ' Val turns the value into a number whether the null default is "" or 0. A null amount
            ' therefore displays "0", and a stored 12500 displays "12500". Val reads only leading
            ' numeric characters, so trailing text is dropped.
            txtIncomeSalary.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomeSalary")), "", rsTemp.Rows(0).Item("IncomeSalary")))
            txtIncomeCG.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomeCG")), 0, rsTemp.Rows(0).Item("IncomeCG")))
            txtIncomeHP.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomeHP")), "", rsTemp.Rows(0).Item("IncomeHP")))
            txtIncomePG.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomePG")), "", rsTemp.Rows(0).Item("IncomePG")))
            txtIncomeAPO.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomeAPO")), "", rsTemp.Rows(0).Item("IncomeAPO")))
            txtTotalABC.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("TotalABC")), "", rsTemp.Rows(0).Item("TotalABC")))
            txtDividend.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("Dividend")), "", rsTemp.Rows(0).Item("Dividend")))
            txtInterest.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("Interest")), "", rsTemp.Rows(0).Item("Interest")))
            txtOtherIncome.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("OtherIncome")), 0, rsTemp.Rows(0).Item("OtherIncome")))
            txtTotalOtherIncome.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("TotalOtherIncome")), 0, rsTemp.Rows(0).Item("TotalOtherIncome")))
            txtCarriedFwdLoss.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("CarriedFwdLoss")), "", rsTemp.Rows(0).Item("CarriedFwdLoss")))
            txtDedChapVIA.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("DedChapVIA")), "", rsTemp.Rows(0).Item("DedChapVIA")))
            txtAdvanceTax.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("AdvanceTax")), "", rsTemp.Rows(0).Item("AdvanceTax")))
            txtAgricultureIncome.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("AgricultureIncome")), 0, rsTemp.Rows(0).Item("AgricultureIncome")))
            txtGrossIncome.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("GrossIncome")), 0, rsTemp.Rows(0).Item("GrossIncome")))
            txtShareFrFirm.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("ShareFrFirm")), "", rsTemp.Rows(0).Item("ShareFrFirm")))
            txtShareFrAOP.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("ShareFrAOP")), "", rsTemp.Rows(0).Item("ShareFrAOP")))
            txtInterestOnSecurity.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("InterestOnSecurity")), 0, rsTemp.Rows(0).Item("InterestOnSecurity")))
            txtOtherItems.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("OtherItems")), "", rsTemp.Rows(0).Item("OtherItems")))
            txtTotalAmt.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("TotalAmt")), "", rsTemp.Rows(0).Item("TotalAmt")))
            txtExcess.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("Excess")), "", rsTemp.Rows(0).Item("Excess")))
            txtTaxUS192.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("TaxUS192")), "", rsTemp.Rows(0).Item("TaxUS192")))
            txtNetIncometax.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("NetIncometax")), "", rsTemp.Rows(0).Item("NetIncometax")))
            txtIncomeReliefAmt.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("IncomeReliefAmt")), "", rsTemp.Rows(0).Item("IncomeReliefAmt")))
            txtNetPayableAmt.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("NetPayableAmt")), 0, rsTemp.Rows(0).Item("NetPayableAmt")))
            txtTaxPaid.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("TaxPaid")), 0, rsTemp.Rows(0).Item("TaxPaid")))
            txtBalancePayable.Text = Val(IIf(IsDBNull(rsTemp.Rows(0).Item("BalancePayable")), "", rsTemp.Rows(0).Item("BalancePayable")))
            txtPlace.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("Place")), "", rsTemp.Rows(0).Item("Place"))
            ' FormDate is copied as stored without the IsDate check used for the other date
            ' columns.
            txtDate.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("FormDate")), "", rsTemp.Rows(0).Item("FormDate"))
            ' A null reason is replaced by 0, so txtReason shows "0" in that case.
            txtReason.Text = IIf(IsDBNull(rsTemp.Rows(0).Item("reason")), 0, rsTemp.Rows(0).Item("reason"))
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        MsgBox("Error at frmForm28A: LoadForm28A" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Blanks every amount and detail box and sets the three date boxes to the mask placeholder. It
    ''' then restores the defaults the Load handler sets and empties both spread grids over their
    ''' full row and column range, formatting included.
    ''' </summary>
    Private Sub ClearForm()
        txtAODetails.Text = ""
        txtNoticeDate.Text = "__/__/____"
        txtServiceDate.Text = "__/__/____"
        mskFiledOn.Text = "__/__/____"
        txtReason.Text = ""
        txtRelevantAY.Text = ""
        txtIncomeSalary.Text = ""
        txtIncomeCG.Text = ""
        txtIncomeHP.Text = ""
        txtIncomePG.Text = ""
        txt4aTotal.Text = ""
        txt4bTotal.Text = ""
        txtIncomeAPO.Text = ""
        txtDividend.Text = ""
        txtInterest.Text = ""
        txtOtherIncome.Text = ""
        txtCarriedFwdLoss.Text = ""
        txtDedChapVIA.Text = ""
        txtAdvanceTax.Text = ""
        txtAgricultureIncome.Text = ""
        txtGrossIncome.Text = ""
        txtShareFrFirm.Text = ""
        txtShareFrAOP.Text = ""
        txtInterestOnSecurity.Text = ""
        txtOtherItems.Text = ""
        txtTotalAmt.Text = ""
        txtExcess.Text = ""
        txtTaxUS192.Text = ""
        txtNetIncometax.Text = ""
        txtIncomeReliefAmt.Text = ""
        txtNetPayableAmt.Text = ""
        txtTaxPaid.Text = ""
        txtTotalABC.Text = ""
        txtTotalOtherIncome.Text = ""
        txtBalancePayable.Text = ""
        ' These three defaults repeat the Load handler's assignments, so a cleared screen matches
        ' a freshly opened one.
        txtCase.Text = strAssesseeName
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' Today's date is formatted as two-digit day, two-digit month and four-digit year,
        ' separated by slashes, matching the mask used by the date boxes.
        txtDate.Text = DateTime.Today.ToString("dd/MM/yyyy")

        'Firm Share Spreads
        sprFirmShare_Sheet1.ClearRange(0, 0, sprFirmShare_Sheet1.RowCount, sprFirmShare_Sheet1.ColumnCount, True)

        'Other Sources Spreads
        sprProfitGains_Sheet1.ClearRange(0, 0, sprProfitGains_Sheet1.RowCount, sprProfitGains_Sheet1.ColumnCount, True)

    End Sub

    ''' <summary>
    ''' Styles the form and its three tab pages from frmAssesseeIndex, then sets grid keys,
    ''' defaults, the year list, margins and the caption. An error shows a message and ends loading
    ''' early, leaving later steps undone.
    ''' </summary>
    Private Sub frmForm28A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR
        Dim i As Integer
        Dim Temp_Max_Year As Integer
        Dim intTopOrTRight, intTopOrTLeft As Short
        MdiParent = Me.MdiParent
        ' The colour and background image come from the frmAssesseeIndex instance and its btnImage
        ' button, applied with Stretch layout.
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        TabPage1.BackColor = frmAssesseeIndex.BackColor
        TabPage1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        TabPage1.BackgroundImageLayout = ImageLayout.Stretch

        TabPage2.BackColor = frmAssesseeIndex.BackColor
        TabPage2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        TabPage2.BackgroundImageLayout = ImageLayout.Stretch

        TabPage3.BackColor = frmAssesseeIndex.BackColor
        TabPage3.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        TabPage3.BackgroundImageLayout = ImageLayout.Stretch

        ' In each grid, F2 with no modifier starts editing the current cell whenever that grid has
        ' focus.
        Dim p As New FarPoint.Win.Spread.InputMap
            p = sprProfitGains.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
            p.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

            p = sprFirmShare.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
            p.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

            btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
            btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

            ' Case name, place and date are set before the table checks and year list, so they are
            ' in place even if a later step fails.
            txtCase.Text = strAssesseeName
            txtPlace.Text = frmAssesseeIndex.txtCity.Text
            txtDate.Text = DateTime.Today.ToString("dd/MM/yyyy")


            Call checkForm28ATable()
            Call checkForm28AShareIncomeTable()
            Call checkForm28APGTable()

            ' Year(Date.Now) is the current calendar year, and the loop counts down from it to
            ' 2007. With a current year of 2008, the items are "2008-2009" then "2007-2008".
            Temp_Max_Year = Val(Year(Date.Now))

            For i = Temp_Max_Year To 2007 Step -1
                cboAssessmentYear.Items.Add(i.ToString & "-" & Val(i + 1).ToString)
                ' The selected year is built from the four characters at index 5 of
                ' frmAssesseeIndex.cboFY plus one. "2023-2024" gives "2024" and so "2024-2025". A
                ' cboFY text shorter than nine characters raises an error that goes to PROC_ERR.
                cboAssessmentYear.Text = frmAssesseeIndex.cboFY.Text.Substring(5, 4) & "-" & (Val(frmAssesseeIndex.cboFY.Text.Substring(5, 4)) + 1).ToString
            Next i

            ' The margins stored under "Form28A" come back through the two Short variables. The
            ' second argument fills txtLeft and the third fills txtTop.
            Report.GetMargin("Form28A", intTopOrTLeft, intTopOrTRight)
            txtLeft.Text = intTopOrTLeft
            txtTop.Text = intTopOrTRight
            ' The flag is cleared only after both margin boxes are filled, so it is false when
            ' loading finishes.
            blnMarginChange = False
            ' The assessee name is appended after "- " to the designer caption each time the form
            ' loads.
            Me.Text = Me.Text & "- " & strAssesseeName

PROC_EXIT:
            Exit Sub

PROC_ERR:
            MsgBox("Error at frmForm28A: frmForm28A_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
            Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets typed input replace the whole contents instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub txtAODetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAODetails.GotFocus
        Me.txtAODetails.SelectAll()
    End Sub

    Private Sub txtCase_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCase.GotFocus
        Me.txtCase.SelectAll()
    End Sub

    Private Sub txtNoticeAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoticeAY.GotFocus
        Me.txtNoticeAY.SelectAll()
    End Sub

    ''' <summary>
    ''' For the date boxes, this means typing overwrites the "__/__/____" placeholder or the stored
    ''' date as a whole.
    ''' </summary>
    Private Sub txtNoticeDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoticeDate.GotFocus
        Me.txtNoticeDate.SelectAll()
    End Sub

    Private Sub txtServiceDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServiceDate.GotFocus
        Me.txtServiceDate.SelectAll()
    End Sub

    Private Sub txtRespectAY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRespectAY.GotFocus
        Me.txtRespectAY.SelectAll()
    End Sub

End Class
