' Handles part of the Form 49A screen. Many address and margin text boxes select all their text
' when they get focus. The print button turns the entered data into output, and two buttons show
' or hide the annexure panel. Printing first checks the licence. It then either fills the shared
' ReportToView Crystal report through Populate49A, sets A4 paper and margins and opens frmPrint,
' or fills two PDF pages and merges them. Opening the annexure panel copies the name, father's
' name, birth date and both addresses into the annexure A, B and C fields, stamps today's date,
' then calls LoadAnnexure.
Partial Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selecting the whole text on focus means typing replaces the old value instead of adding to
    ''' it; each GotFocus handler below does the same for its own box.
    ''' </summary>
    Private Sub txtRepMiddleName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepMiddleName.GotFocus
        txtRepMiddleName.SelectAll()
    End Sub
    Private Sub txtRepPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepPIN.GotFocus
        txtRepPIN.SelectAll()
    End Sub

    Private Sub txtRepPO_GotFocus(sender As Object, e As EventArgs) Handles txtRepPO.GotFocus
        txtRepPO.SelectAll()
    End Sub

    Private Sub txtRepPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepPremises.GotFocus
        txtRepPremises.SelectAll()
    End Sub
    Private Sub txtRepState_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepState.GotFocus
        txtRepState.SelectAll()
    End Sub
    Private Sub txtRepTaluka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRepTaluka.GotFocus
        txtRepTaluka.SelectAll()
    End Sub
    Private Sub txtResDist_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResDist.GotFocus
        txtResDist.SelectAll()
    End Sub

    Private Sub txtResFlat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResFlat.GotFocus
        txtResFlat.SelectAll()
    End Sub
    Private Sub txtResPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResPIN.GotFocus
        txtResPIN.SelectAll()
    End Sub

    Private Sub txtResPO_GotFocus(sender As Object, e As EventArgs) Handles txtResPO.GotFocus
        txtResPO.SelectAll()
    End Sub

    Private Sub txtResPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResPremises.GotFocus
        txtResPremises.SelectAll()
    End Sub
    Private Sub txtResState_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResState.GotFocus
        txtResState.SelectAll()
    End Sub
    Private Sub txtResTaluka_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResTaluka.GotFocus
        txtResTaluka.SelectAll()
    End Sub

    Private Sub txtSTDCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTDCode.GotFocus
        txtSTDCode.SelectAll()
    End Sub

    ''' <summary>
    ''' txtTop also holds the top print margin, so a new number typed here replaces the old one.
    ''' </summary>
    Private Sub txtTop_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Any runtime error below jumps to L1, which shows the message and resumes at L0, so the
        ' handler exits without rethrowing.
        On Error GoTo L1

        ' Only licensed builds without the standard flag are checked. The empty Case lets any
        ' product other than ETDS_STANDARD go on to printing, while ETDS_STANDARD gets the message
        ' and stops here.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case Is <> License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        If chkOldForm.Checked = True Then

            ' Margins are saved under the key Form49A only when blnMarginChange is set; Val turns
            ' blank or non-numeric text into 0 before CShort.
            If blnMarginChange = True Then
                Call AddUpdateMargin("Form49A", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            End If

            ' Each click builds a new ReportDocument rather than reusing the previous one.
            ReportToView = Nothing
            ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            If chkOldForm.Checked = True Then
                ReportToView.Load(Application.StartupPath & "\Reports\Form49ANSDL.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            Else
                ReportToView.Load(Application.StartupPath & "\Reports\Form49A.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            End If

            ' The report is filled after its file is loaded and before paper size and margins are
            ' applied.
            Call Populate49A()

            ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Dim margins As CrystalDecisions.Shared.PageMargins
            ' Margins are multiplied by 56.7, the number of twips in a millimetre, so 10 gives 567
            ' and 12.5 gives 709 after CInt rounds 708.75; the right and bottom margins keep the
            ' structure's default of zero.
            margins.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
            margins.topMargin = CInt(Val(txtTop.Text) * 56.7)
            ReportToView.PrintOptions.ApplyPageMargins(margins)
            My.Forms.frmPrint.Show()
        Else
            ' For the newer form, both PDF pages are populated before ExtractAndMergeForm combines
            ' them.
            Call PopulatePANPDF1()
            Call PopulatePANPDF2()

            ExtractAndMergeForm()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49A : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub


    ''' <summary>
    ''' Only the outer group is hidden, so the annexure fields keep their values for the next
    ''' opening.
    ''' </summary>
    Private Sub btnCloseAnnexure_Click(sender As Object, e As EventArgs) Handles btnCloseAnnexure.Click
        grpAnnexure.Visible = False
    End Sub

    Private Sub btnAnnexureABC_Click(sender As Object, e As EventArgs) Handles btnAnnexureABC.Click
        ' The panel is placed at the form's top-left corner at a fixed 975 by 568 size, so it
        ' covers the main entry fields.
        grpAnnexure.Visible = True
        grpAnnexure.Left = 0
        grpAnnexure.Top = 0
        grpAnnexure.Width = 975
        grpAnnexure.Height = 568
        ' Checking radA makes annexure A the selected choice, and its group is the one shown
        ' below.
        radA.Checked = True

        grpAnnexureA.Visible = True
        grpAnnexureA.Left = 18
        grpAnnexureA.Top = 37
        grpAnnexureA.Width = 855
        grpAnnexureA.Height = 526
        grpAnnexureA.BringToFront()
        ' The outer group is brought to front last, so it ends above the other controls in its
        ' container.
        grpAnnexure.BringToFront()

        Dim strAdd As String = Nothing
        txtAName.Text = txtName.Text
        txtAVerName.Text = txtName.Text
        txtBVerName.Text = txtName.Text
        txtCVerName.Text = txtName.Text
        ' The father's name parts are joined with single spaces, so a blank middle name leaves a
        ' double space, e.g. "Ram  Kumar".
        txtCVerFather.Text = txtFatherFirstName.Text & " " & txtFatherMiddleName.Text & " " & txtFatherLastName.Text
        txtAVFather.Text = txtFatherFirstName.Text & " " & txtFatherMiddleName.Text & " " & txtFatherLastName.Text
        txtBVerFather.Text = txtFatherFirstName.Text & " " & txtFatherMiddleName.Text & " " & txtFatherLastName.Text
        txtAFatherName.Text = txtFatherFirstName.Text & " " & txtFatherMiddleName.Text & " " & txtFatherLastName.Text
        ' The birth date is copied only when it parses as a date; otherwise mskADOB keeps its
        ' current text.
        If IsDate(mskDOB.Text) Then mskADOB.Text = CDate(mskDOB.Text).ToString("dd/MM/yyyy")
        ' Each non-empty part is added after a space and ends with a comma. Flat "12", Premises
        ' "Rose Apts" and PIN "400001" with the rest blank give "12, Rose Apts, Pincode -
        ' 400001,". A blank flat still leaves a leading comma.
        strAdd = txtResFlat.Text & ","
        If strAdd <> "" And txtResPremises.Text <> "" Then
            strAdd = strAdd & " " & txtResPremises.Text & ","
        ElseIf txtResPremises.Text <> "" Then
            strAdd = txtResPremises.Text & ","
        End If
        If strAdd <> "" And txtResPO.Text <> "" Then
            strAdd = strAdd & " " & txtResPO.Text & ","
        ElseIf txtResPO.Text <> "" Then
            strAdd = txtResPO.Text & ","
        End If
        If strAdd <> "" And txtResTaluka.Text <> "" Then
            strAdd = strAdd & " " & txtResTaluka.Text & ","
        ElseIf txtResTaluka.Text <> "" Then
            strAdd = txtResTaluka.Text & ","
        End If

        If strAdd <> "" And txtResDist.Text <> "" Then
            strAdd = strAdd & " " & txtResDist.Text & ","
        ElseIf txtResDist.Text <> "" Then
            strAdd = txtResDist.Text & ","
        End If

        If strAdd <> "" And txtResState.Text <> "" Then
            strAdd = strAdd & " " & txtResState.Text & ","
        ElseIf txtResState.Text <> "" Then
            strAdd = txtResState.Text & ","
        End If

        ' The PIN is labelled "Pincode - " so it reads apart from the other address parts.
        If strAdd <> "" And txtResPIN.Text <> "" Then
            strAdd = strAdd & " Pincode - " & txtResPIN.Text & ","
        ElseIf txtResPIN.Text <> "" Then
            strAdd = "Pincode - " & txtResPIN.Text
        End If
        txtAResAddress.Text = strAdd
        txtBResAddress.Text = strAdd

        ' The office address begins with the office name, then takes the office flat, premises,
        ' post office, taluka, district, state and PIN the same way. The result fills both the
        ' annexure A office field and the annexure B company field.
        strAdd = txtOfficeName.Text & ","
        If strAdd <> "" And txtOffFlat.Text <> "" Then
            strAdd = strAdd & " " & txtOffFlat.Text & ","
        ElseIf txtOffFlat.Text <> "" Then
            strAdd = txtOffFlat.Text & ","
        End If
        If strAdd <> "" And txtOffPremises.Text <> "" Then
            strAdd = strAdd & " " & txtOffPremises.Text & ","
        ElseIf txtOffPremises.Text <> "" Then
            strAdd = txtOffPremises.Text & ","
        End If
        If strAdd <> "" And txtOffPO.Text <> "" Then
            strAdd = strAdd & " " & txtOffPO.Text & ","
        ElseIf txtOffPO.Text <> "" Then
            strAdd = txtOffPO.Text & ","
        End If
        If strAdd <> "" And txtOffTaluka.Text <> "" Then
            strAdd = strAdd & " " & txtOffTaluka.Text & ","
        ElseIf txtOffTaluka.Text <> "" Then
            strAdd = txtOffTaluka.Text & ","
        End If

        If strAdd <> "" And txtOffDist.Text <> "" Then
            strAdd = strAdd & " " & txtOffDist.Text & ","
        ElseIf txtOffDist.Text <> "" Then
            strAdd = txtOffDist.Text & ","
        End If

        If strAdd <> "" And txtOffState.Text <> "" Then
            strAdd = strAdd & " " & txtOffState.Text & ","
        ElseIf txtOffState.Text <> "" Then
            strAdd = txtOffState.Text & ","
        End If

        If strAdd <> "" And txtOffPIN.Text <> "" Then
            strAdd = strAdd & " Pincode - " & txtOffPIN.Text & ","
        ElseIf txtOffPIN.Text <> "" Then
            strAdd = "Pincode - " & txtOffPIN.Text
        End If
        txtAOfficeAddress.Text = strAdd
        txtBCompanyAddress.Text = strAdd

        ' The previous name is joined like the father's name, so blank parts leave extra spaces.
        txtAPreviousName.Text = txtOthFirstName.Text & " " & txtOthMiddleName.Text & " " & txtOthLastName.Text

        ' All three annexure dates are set to today in day/month/year form each time the panel
        ' opens.
        mskADate.Text = Date.Today.ToString("dd/MM/yyyy")
        mskBDate.Text = Date.Today.ToString("dd/MM/yyyy")
        mskCDate.Text = Date.Today.ToString("dd/MM/yyyy")

        ' LoadAnnexure is called last, after every annexure field has been prefilled.
        Call LoadAnnexure()

    End Sub

End Class
