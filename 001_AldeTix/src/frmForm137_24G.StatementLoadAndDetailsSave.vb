' Loads one saved statement header into the form's controls and saves the grid's detail rows back
' to the database, both keyed on the assessee number, financial year and month shown on the form.
' LoadForm24G reads from TDS_Form137_24G, also filtering on the return type, and copies the first
' matching row into text boxes, combo boxes and check boxes. SaveForm24GDetails works only on
' TDS_Form137_24GDetails and does not filter on return type. Both routines catch any runtime error
' with On Error, show it in a message box and then leave through a shared exit label.
Imports System.Security.AccessControl
Imports Syncfusion.DocIO.DLS
Imports FarPoint.Win.Spread
Imports WebDriver
Imports HtmlAgilityPack
Imports System.Diagnostics.Eventing.Reader
Imports TaxProCommonProperties
Imports TaxProCommon

Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first matching row is used; when no row matches, every control keeps whatever it
    ''' already showed, because nothing is cleared first.
    ''' </summary>
    Private Sub LoadForm24G()
        On Error GoTo Err_Renamed
        ' Val turns the assessee label into a number, so non-numeric text becomes 0, and doubling
        ' single quotes keeps a value such as O'Neil inside one SQL string literal.
        Dim Str As String = "select * from TDS_Form137_24G Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and MonthName='" & Replace(cboMonth.Text, "'", "''") & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        Dim dtTable As DataTable
        dtTable = Connect.GetTable(Str)
        If dtTable.Rows.Count > 0 Then
            'Return Registration ,Eligibility & Verification Details
            txtAIN.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AIN")), "", dtTable.Rows(0).Item("AIN"))
            txtPAORegistrationNo.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PAORegNo")), "", dtTable.Rows(0).Item("PAORegNo"))
            txtAccountantName.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOName")), "", dtTable.Rows(0).Item("AOName"))
            txtAddress1.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOAddress1")), "", dtTable.Rows(0).Item("AOAddress1"))
            txtAddress2.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOAddress2")), "", dtTable.Rows(0).Item("AOAddress2"))
            txtAddress3.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOAddress3")), "", dtTable.Rows(0).Item("AOAddress3"))
            txtAddress4.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOAddress4")), "", dtTable.Rows(0).Item("AOAddress4"))
            txtCity.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOCity")), "", dtTable.Rows(0).Item("AOCity"))
            ' For combo boxes, a null or empty column sets SelectedIndex to -1 instead of
            ' assigning an empty Text, so no list item stays selected from an earlier load.
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("AOState")), "", dtTable.Rows(0).Item("AOState")) = "" Then
                cboState.Text = dtTable.Rows(0).Item("AOState")
            Else
                cboState.SelectedIndex = -1
            End If
            txtPIN.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOPincode")), "", dtTable.Rows(0).Item("AOPincode"))
            txtEmail.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOEmail")), "", dtTable.Rows(0).Item("AOEmail"))
            txtAOSTD.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOSTD")), "", dtTable.Rows(0).Item("AOSTD"))
            txtAOPhone.Text = IIf(IsDBNull(dtTable.Rows(0).Item("AOPhone")), "", dtTable.Rows(0).Item("AOPhone"))

            txtPRFName.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRFName")), "", dtTable.Rows(0).Item("PRFName"))
            txtPRMName.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRMName")), "", dtTable.Rows(0).Item("PRMName"))
            txtPRName.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRName")), "", dtTable.Rows(0).Item("PRName"))
            txtPRDesignation.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRDesignation")), "", dtTable.Rows(0).Item("PRDesignation"))
            txtPRAddress1.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRAddress1")), "", dtTable.Rows(0).Item("PRAddress1"))
            txtPRAddress2.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRAddress2")), "", dtTable.Rows(0).Item("PRAddress2"))
            txtPRAddress3.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRAddress3")), "", dtTable.Rows(0).Item("PRAddress3"))
            txtPRAddress4.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRAddress4")), "", dtTable.Rows(0).Item("PRAddress4"))
            txtPRCity.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRCity")), "", dtTable.Rows(0).Item("PRCity"))
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("PRState")), "", dtTable.Rows(0).Item("PRState")) = "" Then
                cboPRState.Text = dtTable.Rows(0).Item("PRState")
            Else
                cboPRState.SelectedIndex = -1
            End If
            txtPRPin.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRPin")), "", dtTable.Rows(0).Item("PRPin"))
            txtPREmail.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PREMail")), "", dtTable.Rows(0).Item("PREMail"))
            txtPRSTD.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRSTD")), "", dtTable.Rows(0).Item("PRSTD"))
            txtPRPhone.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRPhone")), "", dtTable.Rows(0).Item("PRPhone"))
            txtPRMobileNo.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRMobileNo")), "", dtTable.Rows(0).Item("PRMobileNo"))

            ' The flag drives two separate check boxes: True ticks the first and False ticks the
            ' second, while a null flag touches neither; neither box is ever unticked here.
            If Not IsDBNull(dtTable.Rows(0).Item("PreviousStatementFiled")) Then
                If dtTable.Rows(0).Item("PreviousStatementFiled") = True Then
                    chkReturnFiledEarlier0.Checked = True
                Else
                    If dtTable.Rows(0).Item("PreviousStatementFiled") = False Then
                        chkReturnFiledEarlier1.Checked = True
                    End If
                End If
            End If
            txtProvisionalReceiptNo.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PRNNumber")), "", dtTable.Rows(0).Item("PRNNumber"))
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("DeductorState")), "", dtTable.Rows(0).Item("DeductorState")) = "" Then
                cboDeductorState.Text = dtTable.Rows(0).Item("DeductorState")
            Else
                cboDeductorState.SelectedIndex = -1
            End If
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("MinistryName")), "", dtTable.Rows(0).Item("MinistryName")) = "" Then
                cboMinistry.Text = dtTable.Rows(0).Item("MinistryName")
            Else
                cboMinistry.SelectedIndex = -1
            End If
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("SubMinistryName")), "", dtTable.Rows(0).Item("SubMinistryName")) = "" Then
                cboSubMinistry.Text = dtTable.Rows(0).Item("SubMinistryName")
            Else
                cboSubMinistry.SelectedIndex = -1
            End If


            ' For numeric columns a null becomes 0, and Val turns the stored value into a Double
            ' before it becomes text, so a stored 12.50 is shown as 12.5 and a null as 0.
            txtCountOfDDO.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("CountOfDistinctDDO")), 0, dtTable.Rows(0).Item("CountOfDistinctDDO")))
            txtNoOfItem5.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("NumberOfEntries")), 0, dtTable.Rows(0).Item("NumberOfEntries")))
            txtDDOAdded.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("NoOfDDOAdded")), 0, dtTable.Rows(0).Item("NoOfDDOAdded")))
            txtDDODeleted.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("NoOfDDODeleted")), 0, dtTable.Rows(0).Item("NoOfDDODeleted")))
            txtDDOUpdated.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("NoOfDDOUpdated")), 0, dtTable.Rows(0).Item("NoOfDDOUpdated")))
            txtTotalTDSRemitted.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("TotalTDSRemitted")), 0, dtTable.Rows(0).Item("TotalTDSRemitted")))
            txtTotalTDSReported.Text = Val(IIf(IsDBNull(dtTable.Rows(0).Item("TotalTDSReported")), 0, dtTable.Rows(0).Item("TotalTDSReported")))
            txtVerName.Text = IIf(IsDBNull(dtTable.Rows(0).Item("VerificationName")), "", dtTable.Rows(0).Item("VerificationName"))
            txtPlace.Text = IIf(IsDBNull(dtTable.Rows(0).Item("VerificationPlace")), "", dtTable.Rows(0).Item("VerificationPlace"))
            mskDate.Text = IIf(IsDBNull(dtTable.Rows(0).Item("VerificationDate")), "", dtTable.Rows(0).Item("VerificationDate"))
            txtOriginalReceiptNo.Text = IIf(IsDBNull(dtTable.Rows(0).Item("OriginalReceiptNo")), "", dtTable.Rows(0).Item("OriginalReceiptNo"))
            txtPreviousReceiptNo.Text = IIf(IsDBNull(dtTable.Rows(0).Item("PreviousReceiptNo")), "", dtTable.Rows(0).Item("PreviousReceiptNo"))
            If Not IIf(IsDBNull(dtTable.Rows(0).Item("AOCategory")), "", dtTable.Rows(0).Item("AOCategory")) = "" Then
                cboCategory.Text = dtTable.Rows(0).Item("AOCategory")
            Else
                cboCategory.SelectedIndex = -1
            End If

            If Not IIf(IsDBNull(dtTable.Rows(0).Item("LastAOCategory")), "", dtTable.Rows(0).Item("LastAOCategory")) = "" Then
                cboLastCategory.Text = dtTable.Rows(0).Item("LastAOCategory")
            Else
                cboLastCategory.SelectedIndex = -1
            End If

            'Added on 31/03/2025
            txtSubMinistryNameOther.Text = IIf(IsDBNull(dtTable.Rows(0).Item("SubMinistryOther")), "", dtTable.Rows(0).Item("SubMinistryOther"))

            ' This runs after both receipt numbers are loaded, so a saved value always wins. Only
            ' an empty field is filled from GetPreviousPRN, and both calls pass the same
            ' arguments, so when both fields start empty they get the same value.
            If cboReturnType.Text = "Revised" Then
                If txtOriginalReceiptNo.Text = "" Then
                    txtOriginalReceiptNo.Text = TaxPro_TDS.GetPreviousPRN("137", lblFY.Text, cboMonth.Text, False)
                End If
                If txtPreviousReceiptNo.Text = "" Then
                    txtPreviousReceiptNo.Text = TaxPro_TDS.GetPreviousPRN("137", lblFY.Text, cboMonth.Text, False)
                End If
            End If
            msktxtAOTAN.Text = IIf(IsDBNull(dtTable.Rows(0).Item("msktxtAOTAN")), "", dtTable.Rows(0).Item("msktxtAOTAN"))
            msktxtSplTAN.Text = IIf(IsDBNull(dtTable.Rows(0).Item("msktxtSplTAN")), "", dtTable.Rows(0).Item("msktxtSplTAN"))
            txtAGCode.Text = IIf(IsDBNull(dtTable.Rows(0).Item("txtAGCode")), "", dtTable.Rows(0).Item("txtAGCode"))
            ' Unlike the other text fields, a null country falls back to INDIA-113 rather than to
            ' an empty string.
            CboAOCountry.Text = IIf(IsDBNull(dtTable.Rows(0).Item("CboAOCountry")), "INDIA-113", dtTable.Rows(0).Item("CboAOCountry"))
            CboPRCountry.Text = IIf(IsDBNull(dtTable.Rows(0).Item("CboPRCountry")), "INDIA-113", dtTable.Rows(0).Item("CboPRCountry"))
        End If
' The error handler resumes here too, so a failure partway through the load leaves the fields that
' were already set and skips the rest.
Err_Label:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm137_24G: LoadForm24G" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Label

    End Sub

    ''' <summary>
    ''' Details are written only when the first return type is selected; any other selection returns
    ''' without touching the details table.
    ''' </summary>
    Private Sub SaveForm24GDetails()
        On Error GoTo Err_Renamed
        Dim Str As String
        Dim MDB As Boolean = False
        Dim dr As DataRow
        If cboReturnType.SelectedIndex = 0 Then
            ' The select gives the table layout, and Clone keeps it with no rows for this assessee,
            ' year and month. The saved rows are deleted only after every grid row is built, and
            ' each grid row then goes in as a new row, replacing what was saved rather than merging.
            Str = "Select * From TDS_Form137_24GDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and MonthName='" & Replace(cboMonth.Text, "'", "''") & "'"
            Dim dtDetail As DataTable = Connect.GetTable(Str).Clone()
            ' The loop covers rows 0 through NonEmptyRowCount minus 1. With 3 such rows, SrNo gets
            ' the values 1, 2 and 3. With an empty grid the loop does not run, but the delete
            ' below still runs, so the saved details end up removed.
            For RecCtr = 0 To sprDDODetails_Sheet1.NonEmptyRowCount - 1
                dr = dtDetail.NewRow()
                dr("AssesseeNo") = Val(lblAssesseeNo.Text)
                dr("FY") = lblFY.Text
                dr("MonthName") = cboMonth.Text
                dr("SrNo") = (RecCtr + 1).ToString
                ' Columns 0, 4 and 5 are read as display text. Columns 14 and 15 are read as cell
                ' values through Val, so a blank amount is stored as 0.
                dr("NatureOfDeduction") = sprDDODetails_Sheet1.Cells(RecCtr, 0).Text
                dr("TANOFDDO") = sprDDODetails_Sheet1.Cells(RecCtr, 4).Text
                dr("NameOfDDO") = sprDDODetails_Sheet1.Cells(RecCtr, 5).Text
                dr("TaxDeducted") = Val(sprDDODetails_Sheet1.Cells(RecCtr, 14).Value)
                dr("TDSRemitted") = Val(sprDDODetails_Sheet1.Cells(RecCtr, 15).Value)
                'New field TANFlag 07-01-2025
                If dtDetail.Columns.Contains("TANFlag") Then
                    dr("TANFlag") = sprDDODetails_Sheet1.Cells(RecCtr, 16).Text
                End If
                dtDetail.Rows.Add(dr)
            Next
            ' The delete and the write are separate calls with no shared transaction here. An
            ' error raised by UpdateDataSet therefore comes after the old rows are already gone.
            Connect.RunSql("Delete From TDS_Form137_24GDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " and FY='" & Replace(lblFY.Text, "'", "''") & "' and MonthName='" & Replace(cboMonth.Text, "'", "''") & "'")
            ' Str holds the select query, so the added rows are written against the same table
            ' and filter they were read from.
            Connect.UpdateDataSet(Str, dtDetail)
        End If

Err_Label:
        Exit Sub
' A failure while the rows are built exits here before the delete, so the saved rows stay.
Err_Renamed:
        ' Every failure in this routine, whether during row building, the delete or the write,
        ' ends here with only a message box; the caller is not told that the save did not
        ' complete.
        MsgBox("Error at frmForm137_24G : SaveForm24GDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_Label
    End Sub

End Class
