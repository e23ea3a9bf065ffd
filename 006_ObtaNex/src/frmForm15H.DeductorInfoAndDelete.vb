' Holds the part of the Form 15H screen that fills the declaration fields from the assessee index
' form, gives the toolbar buttons a hover look, clears cells in the income sheet, deletes a saved
' declaration and prints the income sheet. Every handler reads the default instance of
' frmAssesseeIndex through My.Forms, so that form's current field values and button images are
' shared state here. Deletion uses lblID as the record key and removes the declaration row before
' its income rows.
Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies identity, address, contact and place values from whatever frmAssesseeIndex currently
    ''' shows, so that form must already hold the assessee's data. Every date field is set to
    ''' today's date.
    ''' </summary>
    Private Sub PopulateDeductorInfo()
        txt15HNameOfPerson.Text = TaxPro_TDS.strAssesseeName
        txt15HPANOfPerson.Text = My.Forms.frmAssesseeIndex.txtPAN.Text
        txt15hTAN.Text = My.Forms.frmAssesseeIndex.txtTAN.Text

        Dim strK As String = ""
        ' The flat field is taken as is. Each later non-empty part is appended after ", ", and the
        ' state is wrapped in parentheses without a comma; an empty flat's leading ", " is dropped.
        strK = My.Forms.frmAssesseeIndex.txtFlat.Text
        If My.Forms.frmAssesseeIndex.txtPremises.Text <> "" Then
            strK = strK + ", " + My.Forms.frmAssesseeIndex.txtPremises.Text
        End If
        If My.Forms.frmAssesseeIndex.txtArea.Text <> "" Then
            strK = strK + ", " + My.Forms.frmAssesseeIndex.txtArea.Text
        End If
        If My.Forms.frmAssesseeIndex.txtRoad.Text <> "" Then
            strK = strK + ", " + My.Forms.frmAssesseeIndex.txtRoad.Text
        End If
        If My.Forms.frmAssesseeIndex.txtCity.Text <> "" Then
            strK = strK + ", " + My.Forms.frmAssesseeIndex.txtCity.Text
        End If
        If My.Forms.frmAssesseeIndex.mskPIN.Text <> "" Then
            strK = strK + ", Pincode: " + My.Forms.frmAssesseeIndex.mskPIN.Text
        End If
        ' The state goes after the other parts with a space before the closing parenthesis, so
        ' city "Pune" and state "Maharashtra" give "Pune (Maharashtra )".
        If My.Forms.frmAssesseeIndex.cboState.Text <> "" Then
            strK = strK + " (" + My.Forms.frmAssesseeIndex.cboState.Text + " )"
        End If
        If strK.StartsWith(", ") Then strK = strK.Substring(2)
        txt15HAddress.Text = strK
        txt15HEmail2.Text = My.Forms.frmAssesseeIndex.txtEmail1.Text
        txt15HSTD2.Text = My.Forms.frmAssesseeIndex.txtSTD1.Text
        txt15HTelephone2.Text = My.Forms.frmAssesseeIndex.txtPhone1.Text
        txt15HMobile2.Text = My.Forms.frmAssesseeIndex.txtMobile1.Text
        ' In a custom .NET format string, "/" is replaced by the current culture's date separator,
        ' so the separator shown can differ from a slash.
        txtDateOfIncomecredited.Text = Date.Today.ToString("dd/MM/yyyy")
        txt15hDate2.Text = Date.Today.ToString("dd/MM/yyyy")
        txt15HPlace2.Text = My.Forms.frmAssesseeIndex.txtCity.Text

        ' Takes the four characters that start at index 5 of the FY label, so a label such as
        ' "AAAA-BBBB" yields "31/03/BBBB". A label shorter than nine characters makes Substring
        ' throw.
        txt15HPreviousYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txt15HAssessementYear.Text = lblAY.Text
        txt15HPlace.Text = My.Forms.frmAssesseeIndex.txtCity.Text
        txt15HDate11.Text = Date.Today.ToString("dd/MM/yyyy")

    End Sub


    ''' <summary>
    ''' All six buttons follow the same pair of handlers: on hover they show btnImage.Image from
    ''' frmAssesseeIndex, and on leave they show its BackgroundImage. That hidden button serves only
    ''' as a store for both images.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(sender As Object, e As System.EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(sender As Object, e As System.EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(sender As Object, e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(sender As Object, e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnPreview_MouseHover(sender As Object, e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(sender As Object, e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(sender As Object, e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    Private Sub btnSave_MouseHover(sender As Object, e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Works on the sheet's active cell rather than on the whole selection.
    ''' </summary>
    Private Sub sprIncome_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sprIncome.KeyDown
        Dim intActiveRowIndex As Integer = sprIncome_Sheet1.ActiveRowIndex
        Dim intActiveColIndex As Integer = sprIncome_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then

            ' The text is cleared only when the active cell is selected and unlocked, so locked
            ' cells keep their values. VB's And evaluates both operands.
            If sprIncome_Sheet1.IsSelected(intActiveRowIndex, intActiveColIndex) And Not sprIncome_Sheet1.Cells(intActiveRowIndex, intActiveColIndex).Locked Then

                sprIncome_Sheet1.Cells(intActiveRowIndex, intActiveColIndex).ResetText()

            End If
        ElseIf e.KeyCode = Keys.Return Then


        End If

    End Sub

    Private Sub btnDeleteForm_Click(sender As System.Object, e As System.EventArgs) Handles btnDeleteForm.Click

        ' Any error from the queries, the message boxes or FillCombo jumps to L1.
        On Error GoTo L1

        Dim strQ As String = ""
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' Val turns non-numeric label text into 0, so with no record loaded the statement
            ' targets ID 0.
            strQ = "Delete From TDS_Form15HNew Where ID=" & Val(lblID.Text)
            Call RunSql(strQ)

            ' Income rows are tied to the declaration through ParentID with the same ID. The two
            ' RunSql calls are separate statements, so an error in the second comes after the
            ' first has already run.
            strQ = "Delete From TDS_Form15HIncome Where ParentID=" & Val(lblID.Text)
            Call RunSql(strQ)

            MsgBox("Declaration Deleted Successfully")

            ' Runs only after the user confirms and both deletions succeed, so the list is
            ' refreshed once the declaration is gone.
            Call FillCombo("")
        End If
L0:
        Exit Sub

L1:
        ' Shows the error text and then resumes at L0, which clears the error state and leaves the
        ' handler.
        MsgBox("Error at frmForm15H : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub PrintPreviewSheetToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PrintPreviewSheetToolStripMenuItem.Click
        ' The sheet title combines the FY label with the assessee name box, and the last argument
        ' goes in as the report's product caption.
        Call PrintSpreadSheet(sprIncome, "Form 15H - FY " & lblFY.Text & " - Income Details of " & txtNameOfAssessee.Text, "TaxPro e-TDS")
    End Sub

End Class
