' Builds the PANCorrection Crystal report and shows its preview. putValues spreads a string across
' numbered report fields, one character each. btnPreview_Click either reloads the old-form report
' with the saved margins and opens it in frmPreview, or hands off to the PDF path.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

    Public Sub putValues(CrReport As ReportDocument, FormText As String, EndIndex As Integer, CrText As String, StartIndex As Integer)
        ' Slashes are dropped so only the characters fill boxes, e.g. "12/05" with StartIndex 1
        ' and EndIndex 6 fills fields 1 to 4 with "1205" and leaves 5 and 6 unset.
        FormText = FormText.Replace("/", "")
        Dim intInner As Integer = 0
        For i = StartIndex To EndIndex
            If intInner < FormText.Length Then
                SetCrText(CrReport, CrText & i.ToString, FormText.Substring(intInner, 1))
            End If
            intInner += 1
        Next
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        ' A standard-product licence stops here, before any report is loaded.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If chkViewOldForm.Checked = True Then

            If blnMarginChange = True Then
                AddUpdateMargin("PANCorrection", Val(txtLeft.Text), Val(txtTop.Text))
            End If

            ' The previous document is closed and disposed so repeated previews don't pile up open
            ' reports.
            If ReportToView IsNot Nothing Then
                ReportToView.Close()
                ReportToView.Dispose()
            End If
            ReportToView = Nothing
            ReportToView = New ReportDocument
            ReportToView.Load(Application.StartupPath & "\Reports\" & "PANCorrection.rpt")

            PopulatePANCorrection()

            ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
            Dim PgMargins As PageMargins

            ' Margins entered in millimetres become twips at 56.7 per millimetre, e.g. 10 gives
            ' 567.
            PgMargins.leftMargin = Val(txtLeft.Text) * 56.7
            PgMargins.topMargin = Val(txtTop.Text) * 56.7

            ReportToView.PrintOptions.ApplyPageMargins(PgMargins)

            frmPreview.CrystalReportViewer1.ReportSource = ReportToView
            frmPreview.Show()
        Else
            PopulatePANCorrectionPDF()
        End If

L0:
        Exit Sub

L1:
        ' Any error in the handler lands here and Resume L0 then leaves the sub.
        MsgBox("Error at frmPANCorrection : btnPreview_Click " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
