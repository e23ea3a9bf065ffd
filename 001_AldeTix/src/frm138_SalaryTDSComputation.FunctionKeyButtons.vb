' Function-key handlers and the challan save routine for the salary TDS computation form. F1 and
' ShowDeductorInfo raise the deductor panel, F2 and F3 move focus, F5 and F6 save or reload
' transactions, F7 clears, and F8 runs the challan download handler. SaveChallanDetails copies
' every non-empty challan grid row into TDS_ComputationChallan and then reloads the grid. F4 and
' F9 both call it. F9 first checks the license type, the branch, quarter and return-type
' selections and three mandatory text fields, then saves the deductor info and challans before
' generating the 24Q FVU file.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Imaging
Imports Syncfusion.Pdf
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Places the deductor panel at fixed coordinates with top 25. F9 also calls this when a
    ''' mandatory field is blank, so the user lands on the panel holding that field.
    ''' </summary>
    Private Sub btnF1_Click(sender As Object, e As EventArgs) Handles btnF1.Click
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 25
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub

    Private Sub btnF2_Click(sender As Object, e As EventArgs) Handles btnF2.Click
        sprEntry.Focus()
        ' Activates row 0, column 1 of the entry sheet.
        sprEntry_Sheet1.SetActiveCell(0, 1)
    End Sub

    Private Sub btnF3_Click(sender As Object, e As EventArgs) Handles btnF3.Click
        cboQuarter.Focus()
    End Sub

    Private Sub btnF4_Click(sender As Object, e As EventArgs) Handles btnF4.Click
        SaveChallanDetails()
        ' Reloads the transaction whose ID is in column 0 of the active transaction row. Val turns
        ' a blank cell into 0.
        ShowTransaction(CLng(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value)))
    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        ' A nonzero value in entry cell (2,7) means a challan already exists, so the user is asked
        ' before saving. Revised returns skip the question.
        If Val(sprEntry_Sheet1.Cells(2, 7).Text) = 0 Or cboReturnType.Text = "Revised" Then
            SaveTransaction()
        Else
            If MsgBox("Msgbox Challan is already Prepared for this transaction. Do you want to Save this Transaction?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveTransaction()
            End If
        End If
        ' Runs whatever the user answered, so the list is refreshed even when nothing was saved.
        LoadAllTransaction(False)
    End Sub

    Private Sub btnF6_Click(sender As Object, e As EventArgs) Handles btnF6.Click
        LoadAllTransaction(False)
    End Sub
    ''' <summary>
    ''' Column 1 of the challan grid holds the stored ChallanID, and 0 or blank marks a row not yet
    ''' saved.
    ''' </summary>
    Private Sub SaveChallanDetails()
        Dim DTSet As New DataSet
        Dim DT As New DataTable
        Dim DR As DataRow
        Dim i As Integer
        Dim strSql As String
        Dim ChallanID As Long
        Dim ChallanIDMaster As String = ""

        ' Builds a comma-separated ID list from rows with a positive ID. For example, rows holding
        ' 12, blank and 15 give "12,15". CLng(Val) drops a fraction, so "12.0" becomes "12".
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If Val(sprChallan_Sheet1.Cells(i, 1).Value) > 0 Then
                If ChallanIDMaster = "" Then
                    ChallanIDMaster = CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                Else
                    If sprChallan_Sheet1.Cells(i, 1).Text <> "" Then
                        ChallanIDMaster = ChallanIDMaster & "," & CStr(CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value)))
                    End If
                End If
            End If
        Next
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationChallanTable()

        ' With no stored IDs, the assessee's existing challans are loaded instead. The table then
        ' still has the columns that new rows need.
        If ChallanIDMaster <> "" Then
            strSql = "Select * From TDS_ComputationChallan  Where ChallanID IN(" & ChallanIDMaster & ")"
        Else
            strSql = "Select * From TDS_ComputationChallan  Where AssesseeNo =" & CStr(Val(lblAssesseeNo.Text))
        End If


        ' The same query text is passed back to UpdateDataSet at the end, along with the edited
        ' table.
        DT = Connect.GetTable(strSql)

        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ChallanID = CLng(Val(sprChallan_Sheet1.Cells(i, 1).Value))
            ' A new row takes its assessee, year, quarter and return type from the form header,
            ' and FormType is fixed at "138". A stored row is located in the loaded table by its
            ' ID.
            If ChallanID = 0 Then
                DR = DT.NewRow
                DR("AssesseeNo") = Val(lblAssesseeNo.Text)
                DR("FY") = lblFY.Text
                DR("Quarter") = cboQuarter.Text
                DR("FormType") = "138"
                DR("ReturnType") = cboReturnType.Text
            Else
                DR = DT.Select("ChallanID=" & ChallanID)(0)
            End If
            ' Columns 0 to 29 map by position to table fields. Numeric columns go through Val, so
            ' blank cells store 0.
            DR("ChallanMatchStatus") = sprChallan_Sheet1.Cells(i, 0).Text
            DR("UpdationMode") = sprChallan_Sheet1.Cells(i, 2).Text
            DR("TDSSection") = sprChallan_Sheet1.Cells(i, 3).Text
            DR("TDS") = Val(sprChallan_Sheet1.Cells(i, 4).Value)
            DR("Surcharge") = Val(sprChallan_Sheet1.Cells(i, 5).Value)
            DR("EduCess") = Val(sprChallan_Sheet1.Cells(i, 6).Value)
            DR("Interest") = Val(sprChallan_Sheet1.Cells(i, 7).Value)
            DR("Fees") = Val(sprChallan_Sheet1.Cells(i, 8).Value)
            DR("Other") = Val(sprChallan_Sheet1.Cells(i, 9).Value)
            DR("TotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 10).Value)
            DR("ModeOfDeposite") = sprChallan_Sheet1.Cells(i, 11).Text
            DR("BSRCode") = sprChallan_Sheet1.Cells(i, 12).Text
            DR("ChallanNo") = sprChallan_Sheet1.Cells(i, 13).Text
            DR("DateOfDeposit") = sprChallan_Sheet1.Cells(i, 14).Text
            DR("MinorHead") = sprChallan_Sheet1.Cells(i, 15).Text
            DR("Interest2") = Val(sprChallan_Sheet1.Cells(i, 16).Value)
            DR("Other2") = Val(sprChallan_Sheet1.Cells(i, 17).Value)
            DR("MajorHead") = sprChallan_Sheet1.Cells(i, 18).Text
            ' Column 19 is cleared on screen for each row and is not written to the table.
            sprChallan_Sheet1.Cells(i, 19).Text = ""
            DR("PendingBalance") = Val(sprChallan_Sheet1.Cells(i, 20).Value)
            ' Only Revised returns write the Last* fields. For other return types, values already
            ' in those fields stay as loaded.
            If cboReturnType.Text = "Revised" Then
                DR("LastTotalTaxDeposited") = Val(sprChallan_Sheet1.Cells(i, 21).Value)
                DR("LastBSRCode") = sprChallan_Sheet1.Cells(i, 22).Text
                DR("LastChallanNo") = sprChallan_Sheet1.Cells(i, 23).Text
                DR("LastDateOfDeposit") = sprChallan_Sheet1.Cells(i, 24).Text
            End If

            DR("ChallanDate") = sprChallan_Sheet1.Cells(i, 25).Text
            DR("ChequeNo") = sprChallan_Sheet1.Cells(i, 26).Text
            DR("ChequeDate") = sprChallan_Sheet1.Cells(i, 27).Text
            DR("DrawanOnBank") = sprChallan_Sheet1.Cells(i, 28).Text
            DR("ReceivingBank") = sprChallan_Sheet1.Cells(i, 29).Text

            ' Only new rows are added. Existing rows were edited in place and remain part of the
            ' table handed to UpdateDataSet.
            If ChallanID = 0 Then DT.Rows.Add(DR)
        Next
        Connect.UpdateDataSet(strSql, DT)
        ' Refreshes the challan grid from the stored data after the save.
        LoadChallanDetails()
    End Sub
    Private Sub btnF7_Click(sender As Object, e As EventArgs) Handles btnF7.Click
        ClearTransaction()
    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        btnDownloadChallan_Click(sender, e)
    End Sub

    Private Sub btnF9_Click(sender As Object, e As EventArgs) Handles btnF9.Click
        ' Validation order is expired demo, then Standard or Professional license, then branch,
        ' quarter, return type and the three text fields. The first failure shows a message and
        ' stops.
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.DEMO_EXPIRED Then
            MsgBox("Your License Version Expired. Contact BradeVex Private Limited", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD, TaxPro_TDS.License_Product.ETDS_PROFESSIONAL
                    MsgBox("FVU Generation From Computation is available only in e-TDS Corporate License.", MsgBoxStyle.Information)
                    Exit Sub
            End Select

        End If
        ' Index 0 of the branch list stands for all branches, which the FVU file requires.
        If cboBranch.SelectedIndex <> 0 Then
            MsgBox("Please select Branch as All Branches in view by branches to Generate FVU File", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Index 0 of the quarter list counts as no quarter selected.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        If cboReturnType.SelectedIndex = -1 Or cboReturnType.Text = "" Then
            MsgBox("Please select the Return Type for which you want to Generate FVU File", MsgBoxStyle.Information)
            cboReturnType.Focus()
            Exit Sub
        End If
        ' Each blank mandatory field opens the deductor panel through the F1 handler and focuses
        ' that field.
        If Trim((txtPRPAN.Text)) = "" Then
            MsgBox("Please give the PAN of Person Responsible." & vbNewLine & "Mandatory to mention the PAN  of Person Responsible. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRPAN.Focus()
            Exit Sub
        End If
        If Trim((txtBranch.Text)) = "" Then
            MsgBox("Please give the Employer Country / Region." & vbNewLine & "Mandatory to mention the Employer Country / Region. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtBranch.Focus()
            Exit Sub
        End If
        If Trim((txtPRCountry.Text)) = "" Then
            MsgBox("Please give the Person Responsible Country / Region." & vbNewLine & "Mandatory to mention the Person Responsible Country / Region. ", MsgBoxStyle.Information)
            btnF1_Click(sender, e)
            txtPRCountry.Focus()
            Exit Sub
        End If
        ' Deductor info and challans are saved first, in this order, so the latest entries are
        ' stored before the FVU file is generated.
        SaveDeductorInfo()
        SaveChallanDetails()
        Generate24QFVUFileFromComputationFY201819Onwards()
    End Sub
    ''' <summary>
    ''' Same layout as the F1 handler except the panel sits lower, with top 75.
    ''' </summary>
    Private Sub ShowDeductorInfo()
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 75
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True
    End Sub
End Class
