' Shows which returns and Form 24G months already hold data for the assessee selected in lstList
' and the year in cboFY, and opens return forms from the status labels with the user's module
' permission applied. LoadDataStatusOfAssessee walks each form and quarter in turn. Before each
' CheckTDSDataExist call it writes the shared fields strStatusForm and strStatusQuarter, then sets
' each status label to "ü" or to an empty string. Check24GDataExist does the same job for month
' names in the two Form 24G tables. Both checks build SQL text through SqlText and SqlName and
' read a single value through Connect.Getsqlvalue. The label click handlers open frmForm27Q or
' frmForm27EQ at a fixed quarter and return type, and lock the child form when the permission is
' "Read Only".
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win

Partial Public Class frmAssesseeIndex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Form 27Q for quarter Q4 with return type Revised for the current assessee. The module
    ''' permission is looked up only when blnEnablePasswordSecurity is True and strAccessLevel is
    ''' not "Admin". In every other case the form opens with full access.
    ''' </summary>
    Private Sub lbl27Q4R_Click(sender As Object, e As EventArgs) Handles lbl27Q4R.Click
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            ' The returned text is matched exactly, in four ways: "Yes"; "No" or empty; "Read
            ' Only"; anything else. A value outside the first three falls to the final Else and
            ' opens the form with full access, the same as "Yes".
            strModulePermission = GetModulePermission("27Q")
            If strModulePermission = "Yes" Then
                ' The child takes this form's MdiParent, so it opens as a sibling in the same MDI
                ' container. It receives the assessee through lnAssesseeNo and the old number
                ' shown in lblOldAssesseeNo.
                Dim frm As New frmForm27Q
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                ' blnDirectLoad is set again after Show and held True while both combos are
                ' written, then cleared. LoadFormData is called only after that, so the load it
                ' performs sees Q4 and Revised. Keep this order if further settings are added.
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q4"
                frm.cboReturnType.Text = "Revised"
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                ' Both "No" and an empty permission deny access, and no form is created in this
                ' branch.
                MsgBox("You don't have permission for Form 27Q. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strModulePermission = "Read Only" Then
                ' Read Only opens the form in the same sequence and loads its data first. Only
                ' after LoadFormData has run does it disable the action buttons and lock both
                ' Spread sheets.
                Dim frm As New frmForm27Q
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q4"
                frm.cboReturnType.Text = "Revised"
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
                frm.btnCalculateInterest.Enabled = False
                frm.btnCalculateInterest2.Enabled = False
                frm.btnCopyAddress.Enabled = False
                frm.btnDeducteeMaster.Enabled = False
                frm.btnDownloadChallan.Enabled = False
                frm.btnDownloadChallanIE.Enabled = False
                frm.btnDownloadConsolidateFile.Enabled = False
                frm.btnDummyEntry.Enabled = False
                frm.btnETDS.Enabled = False
                frm.btnExportChallanExcel.Enabled = False
                frm.btnExportInterest.Enabled = False
                frm.btnExportTDSExcel.Enabled = False
                frm.btnFillFromChallan.Enabled = False
                frm.btnFillFromMaster.Enabled = False
                frm.btnForm27A.Enabled = False
                frm.btnImportChallanExcel.Enabled = False
                frm.btnImportTDSExcel.Enabled = False
                frm.btnImportTextFile.Enabled = False
                frm.btnOpenError.Enabled = False
                frm.btnPreview.Enabled = False
                frm.btnPreviewPrintChallan.Enabled = False
                frm.btnPreviewPrintInterest.Enabled = False
                frm.btnPreviewTDS.Enabled = False
                frm.btnPrint.Enabled = False
                frm.btnRefreshTotal.Enabled = False
                frm.btnSave.Enabled = False
                frm.btnTDSRemoveSplChar.Enabled = False
                frm.btnValidateData.Enabled = False
                frm.btnVerifyChallan.Enabled = False
                frm.btnVerifyPAN.Enabled = False
                ' OperationMode.ReadOnly is the FarPoint Spread mode in which the sheet's cells
                ' cannot be edited.
                frm.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frm.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' From here to the end of the handler any runtime error is skipped, which covers
                ' removing the right-click menus from both Spread controls.
                On Error Resume Next
                frm.sprChallan.ContextMenu = Nothing
                frm.sprTDS.ContextMenu = Nothing
            Else
                ' Permission values other than the ones tested above open the form with full
                ' access.
                Dim frm As New frmForm27Q
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q4"
                frm.cboReturnType.Text = "Revised"
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
            End If
        Else
            ' Security is off or the user is Admin, so there is no permission lookup and the open
            ' sequence matches the "Yes" case.
            Dim frm As New frmForm27Q
            frm.blnDirectLoad = True
            frm.MdiParent = Me.MdiParent
            frm.lblAssesseeNo.Text = lnAssesseeNo
            frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm.Show()
            frm.blnDirectLoad = True
            frm.cboQuarter.Text = "Q4"
            frm.cboReturnType.Text = "Revised"
            frm.blnDirectLoad = False
            frm.LoadFormData()
            frm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Pressing Delete clears the combo's choice, since SelectedIndex -1 leaves no item selected.
    ''' </summary>
    Private Sub cboPRState_KeyDown(sender As Object, e As KeyEventArgs) Handles cboPRState.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboPRState.SelectedIndex = -1
        End If
    End Sub
    ' The form and quarter whose challans CheckTDSDataExist looks for.
    Private strStatusForm, strStatusQuarter As String
    ''' <summary>
    ''' Refreshes every status marker. Each label gets "ü" when matching rows exist for the selected
    ''' assessee and the cboFY year, and an empty string otherwise. It covers forms 24Q, 26Q, 27Q
    ''' and 27EQ for Q1 to Q4, each with an Original and a Revised label, then twelve monthly labels
    ''' for each of the two Form 24G tables. One call runs up to 48 challan queries and 26 Form 24G
    ''' queries, plus 18 CheckTableExist calls.
    ''' </summary>
    Private Sub LoadDataStatusOfAssessee()
        ' Errors inside CheckTDSDataExist and Check24GDataExist are handled there and come back as
        ' False, so an error reaching PROC_ERR comes from the other calls in this method. Labels
        ' already written keep their new text, and later labels keep whatever they showed before.
        On Error GoTo PROC_ERR

        Dim strTableName As String
        ' The returns keep their challans in TDS_ComputationChallan, by form, year and quarter.
        strTableName = "TDS_ComputationChallan" : strStatusForm = "24Q" : strStatusQuarter = "Q1"
        If CheckTableExist(strTableName) Then
            ' The query with an empty return type acts as a gate: if the quarter has no rows at
            ' all, the two typed queries are skipped. Example: rows only with ReturnType "Revised"
            ' give True here, False for "Original" and True for "Revised", so lbl24Q1 is blank and
            ' lbl24Q1R shows "ü".
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl24Q1.Text = "ü"
                Else
                    lbl24Q1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl24Q1R.Text = "ü"
                Else
                    lbl24Q1R.Text = ""
                End If
            Else
                ' Without any rows for this quarter both labels are blanked, so a marker from a
                ' previously selected assessee or year never remains.
                lbl24Q1.Text = ""
                lbl24Q1R.Text = ""
            End If
        Else
            ' A missing table blanks both labels too, so every path through a block writes both of
            ' its labels.
            lbl24Q1.Text = ""
            lbl24Q1R.Text = ""
        End If

        ' The remaining blocks repeat this pattern exactly; only the form and quarter assignments
        ' and the two labels written change.
        strTableName = "TDS_ComputationChallan" : strStatusForm = "24Q" : strStatusQuarter = "Q2"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl24Q2.Text = "ü"
                Else
                    lbl24Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl24Q2R.Text = "ü"
                Else
                    lbl24Q2R.Text = ""
                End If
            Else
                lbl24Q2.Text = ""
                lbl24Q2R.Text = ""
            End If
        Else
            lbl24Q2.Text = ""
            lbl24Q2R.Text = ""
        End If

        strTableName = "TDS_ComputationChallan" : strStatusForm = "24Q" : strStatusQuarter = "Q3"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl24Q3.Text = "ü"
                Else
                    lbl24Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl24Q3R.Text = "ü"
                Else
                    lbl24Q3R.Text = ""
                End If
            Else
                lbl24Q3.Text = ""
                lbl24Q3R.Text = ""
            End If
        Else
            lbl24Q3.Text = ""
            lbl24Q3R.Text = ""
        End If

        strTableName = "TDS_ComputationChallan" : strStatusForm = "24Q" : strStatusQuarter = "Q4"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl24Q4.Text = "ü"
                Else
                    lbl24Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl24Q4R.Text = "ü"
                Else
                    lbl24Q4R.Text = ""
                End If
            Else
                lbl24Q4.Text = ""
                lbl24Q4R.Text = ""
            End If
        Else
            lbl24Q4.Text = ""
            lbl24Q4R.Text = ""
        End If

        ' Form 26Q blocks for Q1 to Q4 follow, with the same gate, and each path again sets both
        ' labels.
        strTableName = "TDS_ComputationChallan" : strStatusForm = "26Q" : strStatusQuarter = "Q1"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl26Q1.Text = "ü"
                Else
                    lbl26Q1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl26Q1R.Text = "ü"
                Else
                    lbl26Q1R.Text = ""
                End If
            Else
                lbl26Q1.Text = ""
                lbl26Q1R.Text = ""
            End If
        Else
            lbl26Q1.Text = ""
            lbl26Q1R.Text = ""
        End If

        strTableName = "TDS_ComputationChallan" : strStatusForm = "26Q" : strStatusQuarter = "Q2"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl26Q2.Text = "ü"
                Else
                    lbl26Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl26Q2R.Text = "ü"
                Else
                    lbl26Q2R.Text = ""
                End If
            Else
                lbl26Q2.Text = ""
                lbl26Q2R.Text = ""
            End If
        Else
            lbl26Q2.Text = ""
            lbl26Q2R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "26Q" : strStatusQuarter = "Q3"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl26Q3.Text = "ü"
                Else
                    lbl26Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl26Q3R.Text = "ü"
                Else
                    lbl26Q3R.Text = ""
                End If
            Else
                lbl26Q3.Text = ""
                lbl26Q3R.Text = ""
            End If
        Else
            lbl26Q3.Text = ""
            lbl26Q3R.Text = ""
        End If

        strTableName = "TDS_ComputationChallan" : strStatusForm = "26Q" : strStatusQuarter = "Q4"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl26Q4.Text = "ü"
                Else
                    lbl26Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl26Q4R.Text = "ü"
                Else
                    lbl26Q4R.Text = ""
                End If
            Else
                lbl26Q4.Text = ""
                lbl26Q4R.Text = ""
            End If
        Else
            lbl26Q4.Text = ""
            lbl26Q4R.Text = ""
        End If
        ' Form 27Q blocks for Q1 to Q4, same pattern.
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27Q" : strStatusQuarter = "Q1"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27Q1.Text = "ü"
                Else
                    lbl27Q1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27Q1R.Text = "ü"
                Else
                    lbl27Q1R.Text = ""
                End If
            Else
                lbl27Q1.Text = ""
                lbl27Q1R.Text = ""
            End If
        Else
            lbl27Q1.Text = ""
            lbl27Q1R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27Q" : strStatusQuarter = "Q2"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27Q2.Text = "ü"
                Else
                    lbl27Q2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27Q2R.Text = "ü"
                Else
                    lbl27Q2R.Text = ""
                End If
            Else
                lbl27Q2.Text = ""
                lbl27Q2R.Text = ""
            End If
        Else
            lbl27Q2.Text = ""
            lbl27Q2R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27Q" : strStatusQuarter = "Q3"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27Q3.Text = "ü"
                Else
                    lbl27Q3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27Q3R.Text = "ü"
                Else
                    lbl27Q3R.Text = ""
                End If
            Else
                lbl27Q3.Text = ""
                lbl27Q3R.Text = ""
            End If
        Else
            lbl27Q3.Text = ""
            lbl27Q3R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27Q" : strStatusQuarter = "Q4"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27Q4.Text = "ü"
                Else
                    lbl27Q4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27Q4R.Text = "ü"
                Else
                    lbl27Q4R.Text = ""
                End If
            Else
                lbl27Q4.Text = ""
                lbl27Q4R.Text = ""
            End If
        Else
            lbl27Q4.Text = ""
            lbl27Q4R.Text = ""
        End If
        ' Form 27EQ blocks for Q1 to Q4, same pattern.
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27EQ" : strStatusQuarter = "Q1"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27EQ1.Text = "ü"
                Else
                    lbl27EQ1.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27EQ1R.Text = "ü"
                Else
                    lbl27EQ1R.Text = ""
                End If
            Else
                lbl27EQ1.Text = ""
                lbl27EQ1R.Text = ""
            End If
        Else
            lbl27EQ1.Text = ""
            lbl27EQ1R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27EQ" : strStatusQuarter = "Q2"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27EQ2.Text = "ü"
                Else
                    lbl27EQ2.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27EQ2R.Text = "ü"
                Else
                    lbl27EQ2R.Text = ""
                End If
            Else
                lbl27EQ2.Text = ""
                lbl27EQ2R.Text = ""
            End If
        Else
            lbl27EQ2.Text = ""
            lbl27EQ2R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27EQ" : strStatusQuarter = "Q3"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27EQ3.Text = "ü"
                Else
                    lbl27EQ3.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27EQ3R.Text = "ü"
                Else
                    lbl27EQ3R.Text = ""
                End If
            Else
                lbl27EQ3.Text = ""
                lbl27EQ3R.Text = ""
            End If
        Else
            lbl27EQ3.Text = ""
            lbl27EQ3R.Text = ""
        End If
        strTableName = "TDS_ComputationChallan" : strStatusForm = "27EQ" : strStatusQuarter = "Q4"
        If CheckTableExist(strTableName) Then
            If CheckTDSDataExist(strTableName, "") Then
                If CheckTDSDataExist(strTableName, "Original") = True Then
                    lbl27EQ4.Text = "ü"
                Else
                    lbl27EQ4.Text = ""
                End If
                If CheckTDSDataExist(strTableName, "Revised") = True Then
                    lbl27EQ4R.Text = "ü"
                Else
                    lbl27EQ4R.Text = ""
                End If
            Else
                lbl27EQ4.Text = ""
                lbl27EQ4R.Text = ""
            End If
        Else
            lbl27EQ4.Text = ""
            lbl27EQ4R.Text = ""
        End If

        ' Form 24G status is tracked by month, not by quarter. All twelve labels are blanked
        ' first, and the branches below only ever set a marker. A missing table, a year with no
        ' rows, or a False month therefore all leave the label empty.
        strTableName = "TDS_Form24GDetails"
        lbl24GApr.Text = ""
        lbl24GMay.Text = ""
        lbl24GJun.Text = ""
        lbl24GJul.Text = ""
        lbl24GAug.Text = ""
        lbl24GSep.Text = ""
        lbl24GOct.Text = ""
        lbl24GNov.Text = ""
        lbl24GDec.Text = ""
        lbl24GJan.Text = ""
        lbl24GFeb.Text = ""
        lbl24GMar.Text = ""
        ' The table is checked first, so the month queries run only when CheckTableExist reports
        ' it present.
        If CheckTableExist(strTableName) Then
            ' An empty month asks whether the year has any row at all. Only then do the twelve
            ' per-month queries run, in April-to-March order matching the labels.
            If Check24GDataExist(strTableName, "") Then
                If Check24GDataExist(strTableName, "Apr") = True Then
                    lbl24GApr.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "May") = True Then
                    lbl24GMay.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jun") = True Then
                    lbl24GJun.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jul") = True Then
                    lbl24GJul.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Aug") = True Then
                    lbl24GAug.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Sep") = True Then
                    lbl24GSep.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Oct") = True Then
                    lbl24GOct.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Nov") = True Then
                    lbl24GNov.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Dec") = True Then
                    lbl24GDec.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jan") = True Then
                    lbl24GJan.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Feb") = True Then
                    lbl24GFeb.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Mar") = True Then
                    lbl24GMar.Text = "ü"
                End If
            End If
        End If

        ' The same month checks against the second 24G table fill the lbl24GR labels.
        ' Check24GDataExist takes the table name as a parameter, so only strTableName changes
        ' here.
        strTableName = "TDS_Form24GRevised"
        lbl24GRApr.Text = ""
        lbl24GRMay.Text = ""
        lbl24GRJun.Text = ""
        lbl24GRJul.Text = ""
        lbl24GRAug.Text = ""
        lbl24GRSep.Text = ""
        lbl24GROct.Text = ""
        lbl24GRNov.Text = ""
        lbl24GRDec.Text = ""
        lbl24GRJan.Text = ""
        lbl24GRFeb.Text = ""
        lbl24GRMar.Text = ""
        If CheckTableExist(strTableName) Then
            If Check24GDataExist(strTableName, "") Then
                If Check24GDataExist(strTableName, "Apr") = True Then
                    lbl24GRApr.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "May") = True Then
                    lbl24GRMay.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jun") = True Then
                    lbl24GRJun.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jul") = True Then
                    lbl24GRJul.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Aug") = True Then
                    lbl24GRAug.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Sep") = True Then
                    lbl24GRSep.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Oct") = True Then
                    lbl24GROct.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Nov") = True Then
                    lbl24GRNov.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Dec") = True Then
                    lbl24GRDec.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Jan") = True Then
                    lbl24GRJan.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Feb") = True Then
                    lbl24GRFeb.Text = "ü"
                End If
                If Check24GDataExist(strTableName, "Mar") = True Then
                    lbl24GRMar.Text = "ü"
                End If
            End If
        End If

' Normal exit; the error path also resumes here after showing its message.
PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' The user sees Err.Description in a message box. The method then ends without running the
        ' remaining blocks.
        MsgBox("Error at frmAssesseeIndex : LoadDataStatusOfAssessee " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT
    End Sub
    ''' <summary>
    ''' Returns True when the challan table has at least one row for the selected assessee, of the
    ''' form and quarter in strStatusForm and strStatusQuarter and the year in cboFY. An empty
    ''' strReturnType drops the ReturnType filter. On error, or with no selection, it returns False,
    ''' the default value of a Boolean function.
    ''' </summary>
    Private Function CheckTDSDataExist(strTableName As String, strReturnType As String) As Boolean
        On Error GoTo PROC_ERR

        If lstList.SelectedItems.Count = 0 Then Return False
        Dim strSql As String
        Dim objitem As ListViewItem
        ' Only the first selected item is used. Its third column, SubItems(2), supplies the
        ' AssesseeNo matched in the query.
        objitem = lstList.SelectedItems(0)
        ' The form, year and quarter conditions are built once and appended to either query, with
        ' each value passed through SqlText. For "26Q" and "Q3" this gives " And FormType='26Q'
        ' And FY='<cboFY text>' And Quarter='Q3'".
        Dim strChallanOf As String = " And FormType=" & SqlText(strStatusForm) & " And FY=" & SqlText(cboFY.Text) & " And Quarter=" & SqlText(strStatusQuarter)
        ' An empty strReturnType is the any-return-type check that LoadDataStatusOfAssessee uses
        ' as its gate.
        If strReturnType = "" Then
            strSql = "Select ChallanID From " & SqlName(strTableName) & " Where AssesseeNo=" & SqlText(objitem.SubItems(2).Text.ToString) & strChallanOf & "  Order By ChallanID"
        Else
            strSql = "Select ChallanID From " & SqlName(strTableName) & " Where AssesseeNo=" & SqlText(objitem.SubItems(2).Text.ToString) & strChallanOf & " And ReturnType=" & SqlText(strReturnType) & " Order By ChallanID"
        End If
        ' Only the first value returned matters. Any non-empty result counts as data, so Order By
        ' ChallanID does not change the outcome.
        If Connect.Getsqlvalue(strSql, Nothing).ToString <> "" Then
            ' Without this return, reaching PROC_EXIT leaves the result at False.
            Return True
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        ' The error is logged and then reported through ClsError, in that order. PROC_EXIT then
        ' ends the function with the default False, so callers cannot tell a failed query from an
        ' absent row.
        Dim strError As String = "Error at frmAssesseeIndex : CheckTDSDataExist "
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume PROC_EXIT
    End Function
    ''' <summary>
    ''' Tells whether the selected assessee has a row for the cboFY year in the given Form 24G
    ''' table. It checks one month name, or any month when strMonth is empty. Selection handling,
    ''' error handling and the False default are the same as in CheckTDSDataExist.
    ''' </summary>
    Private Function Check24GDataExist(strTableName As String, strMonth As String) As Boolean
        On Error GoTo PROC_ERR

        If lstList.SelectedItems.Count = 0 Then Return False
        Dim strSql As String
        Dim objitem As ListViewItem
        objitem = lstList.SelectedItems(0)
        ' Without a month, only AssesseeNo and FY are matched, which is the any-month gate used by
        ' LoadDataStatusOfAssessee.
        If strMonth = "" Then
            strSql = "Select AssesseeNo From " & SqlName(strTableName) & " Where AssesseeNo=" & SqlText(objitem.SubItems(2).Text.ToString) & " And FY =" & SqlText(cboFY.Text) & "  "
        Else
            strSql = "Select AssesseeNo From " & SqlName(strTableName) & " Where AssesseeNo=" & SqlText(objitem.SubItems(2).Text.ToString) & " And FY =" & SqlText(cboFY.Text) & " And MonthName=" & SqlText(strMonth) & " "
        End If
        ' Here the returned AssesseeNo must convert through Val to a number above zero. "15" gives
        ' 15 and True, while an empty result gives 0 and False. Val reads only leading numeric
        ' characters, so a value starting with a letter also gives 0 and False.
        If Val(Connect.Getsqlvalue(strSql, Nothing).ToString) > 0 Then
            Return True
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        Dim strError As String = "Error at frmAssesseeIndex : Check24GDataExist "
        ClsError.LogError(strError)
        ClsError.ReportErrors()
        Resume PROC_EXIT
    End Function
    ''' <summary>
    ''' Builds a quoted SQL string literal. Backslashes are doubled, single quotes are doubled, and
    ''' the result is wrapped in single quotes, so a'b\c becomes 'a''b\\c'. Neither replacement adds
    ''' a character the other one changes, so their order does not affect the result.
    ''' </summary>
    Private Function SqlText(strValue As String) As String
        Return "'" & strValue.Replace("\", "\\").Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Quotes an identifier in backticks and doubles any backtick inside it, so a`b becomes `a``b`.
    ''' The table names passed in this file contain no backticks and only gain the outer pair.
    ''' </summary>
    Private Function SqlName(strName As String) As String
        Return "`" & strName.Replace("`", "``") & "`"
    End Function
    ''' <summary>
    ''' Opens Form 27EQ for quarter Q1 with return type Original, checking the "27EQ" module
    ''' permission the same way as the Form 27Q handler. "Yes" and unlisted values give full access,
    ''' and "No" or empty shows a message. "Read Only" loads the form, then disables its action
    ''' buttons and locks both sheets.
    ''' </summary>
    Private Sub lbl27EQ1_Click(sender As Object, e As EventArgs) Handles lbl27EQ1.Click
        If blnEnablePasswordSecurity And strAccessLevel <> "Admin" Then
            Dim strModulePermission As String = ""
            strModulePermission = GetModulePermission("27EQ")
            If strModulePermission = "Yes" Then
                Dim frm As New frmForm27EQ
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q1"
                frm.cboReturnType.Text = "Original"
                ' As in the 27Q handler, the flag is cleared only after the quarter and return
                ' type are set, and LoadFormData follows so it loads Q1 Original.
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
            ElseIf strModulePermission = "No" Or strModulePermission = "" Then
                MsgBox("You don't have permission for Form 27EQ. Contact your Admin User of e-TDS Software", MsgBoxStyle.Information)
            ElseIf strModulePermission = "Read Only" Then
                Dim frm As New frmForm27EQ
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q1"
                frm.cboReturnType.Text = "Original"
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
                frm.btnCalculateInterest.Enabled = False
                frm.btnCalculateInterest2.Enabled = False
                frm.btnCopyAddress.Enabled = False
                frm.btnDeducteeMaster.Enabled = False
                frm.btnDownloadChallan.Enabled = False
                frm.btnDownloadChallanIE.Enabled = False
                frm.btnDownloadConsolidateFile.Enabled = False
                frm.btnDummyEntry.Enabled = False
                frm.btnETDS.Enabled = False
                frm.btnExportChallanExcel.Enabled = False
                frm.btnExportInterest.Enabled = False
                frm.btnExportTDSExcel.Enabled = False
                frm.btnFillFromChallan.Enabled = False
                frm.btnFillFromMaster.Enabled = False
                frm.btnForm27A.Enabled = False
                frm.btnImportChallanExcel.Enabled = False
                frm.btnImportTDSExcel.Enabled = False
                frm.btnImportTextFile.Enabled = False
                frm.btnOpenError.Enabled = False
                frm.btnPreview.Enabled = False
                frm.btnPreviewPrintChallan.Enabled = False
                frm.btnPreviewPrintInterest.Enabled = False
                frm.btnPreviewTDS.Enabled = False
                frm.btnPrint.Enabled = False
                frm.btnRefreshTotal.Enabled = False
                frm.btnSave.Enabled = False
                frm.btnTDSRemoveSplChar.Enabled = False
                frm.btnValidateData.Enabled = False
                frm.btnVerifyChallan.Enabled = False
                frm.btnVerifyPAN.Enabled = False
                frm.sprChallan_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                frm.sprTDS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
                ' Errors from here to the end of the handler are ignored, including any raised
                ' while clearing the two context menus.
                On Error Resume Next
                frm.sprChallan.ContextMenu = Nothing
                frm.sprTDS.ContextMenu = Nothing
            Else
                Dim frm As New frmForm27EQ
                frm.blnDirectLoad = True
                frm.MdiParent = Me.MdiParent
                frm.lblAssesseeNo.Text = lnAssesseeNo
                frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
                frm.Show()
                frm.blnDirectLoad = True
                frm.cboQuarter.Text = "Q1"
                frm.cboReturnType.Text = "Original"
                frm.blnDirectLoad = False
                frm.LoadFormData()
                frm.BringToFront()
            End If
        Else
            ' Security is off or the user is Admin, so the form opens with no permission lookup
            ' and full access.
            Dim frm As New frmForm27EQ
            frm.blnDirectLoad = True
            frm.MdiParent = Me.MdiParent
            frm.lblAssesseeNo.Text = lnAssesseeNo
            frm.lblOldAssesseeNo.Text = lblOldAssesseeNo.Text
            frm.Show()
            frm.blnDirectLoad = True
            frm.cboQuarter.Text = "Q1"
            frm.cboReturnType.Text = "Original"
            frm.blnDirectLoad = False
            frm.LoadFormData()
            frm.BringToFront()
        End If
    End Sub
End Class
