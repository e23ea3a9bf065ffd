' Checks the quarter and the entry grid, then saves one salary TDS transaction row to a table
' named after the tax year. The hidden ID cell picks the row: ID 0, or an ID with no match, gives
' a new row, and any other ID reloads and overwrites the stored row. The steps run in order:
' validate, check the connection and table, load, copy grid cells into the row, add the row if
' new, write it back, clear the form. GetSafeValue reads a data-reader field and returns a default
' when the field is DBNull.
Imports System.Data.Common
Imports System.Data.OleDb
Imports FarPoint.Win
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub SaveTransaction()

        ' Uses non-short-circuit And, so every comparison runs; any text other than exactly Q1 to
        ' Q4, including empty, stops the save.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then

            MsgBox("Select the Quarter for which you want to make the Transaction", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub

        End If

        If sprEntry_Sheet1.Cells(2, 1).Text = "" Then

            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(2, 1)
            Exit Sub

        End If

        ' Cell (2,5) holds the PAN, and the Select Case below branches on the same cell.
        If sprEntry_Sheet1.Cells(2, 5).Text = "" Then

            MsgBox("Please PAN of the Employee Not present. First make the entry of PAN in Deductee Master", MsgBoxStyle.Information)
            Exit Sub

        End If

        If sprEntry_Sheet1.Cells(6, 3).Text = "" Then

            MsgBox("Please Select Whether the total amount of tax deducted has been deposited (Yes/No)", MsgBoxStyle.Information)
            Exit Sub

        End If

        Select Case sprEntry_Sheet1.Cells(2, 5).Text

            ' For these three PAN values, the employee reference number in cell (3,1) becomes
            ' mandatory.
            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"

                If sprEntry_Sheet1.Cells(3, 1).Text = "" Then

                    MsgBox("Employee Reference No. must be provided where PAN is PANAPPLIED, PANNOTAVBL, PANINVALID.", MsgBoxStyle.Information)
                    sprEntry.Focus()
                    sprEntry_Sheet1.SetActiveCell(3, 1)
                    Exit Sub

                End If

        End Select

        ' Val returns 0 for blank or non-numeric text, so an empty amount is rejected unless the
        ' updation mode is Delete.
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then

            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub

        End If

        ' The date is required only when Total Tax Deducted in cell (1,3) is positive. If the date
        ' is missing in Delete mode, nothing happens and the Else range check is skipped. The Else
        ' branch runs when the date is valid or the tax is zero.
        If Not IsDate(sprEntry_Sheet1.Cells(1, 1).Text) And Val(sprEntry_Sheet1.Cells(1, 3).Value) > 0 Then

            If cboUpdationMode.Text <> "Delete" Then

                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub

            End If

        Else

            Dim FromDate As String = ""
            Dim ToDate As String = ""

            ' Quarter bounds come from lblFY. Q1 to Q3 use its first four characters and Q4 its
            ' last four. Example: "2023-2024" gives Q3 as 01/10/2023 to 31/12/2023 and Q4 as
            ' 01/01/2024 to 31/03/2024. The strings are day/month/year, and CDate converts them
            ' using the current culture's date format.
            Select Case cboQuarter.Text

                Case "Q1"
                    FromDate = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

                Case "Q2"
                    FromDate = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

                Case "Q3"
                    FromDate = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    ToDate = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)

                Case "Q4"
                    FromDate = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    ToDate = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)

            End Select

            If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then

                ' Both bounds are inclusive; only a date strictly before FromDate or after ToDate
                ' is rejected.
                If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(FromDate) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(ToDate) Then

                    MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                    sprEntry.Focus()
                    sprEntry_Sheet1.SetActiveCell(1, 1)

                    Exit Sub

                End If

            End If


        End If

        Dim dtblAddTDSChallan As DataTable = New DataTable()
        Dim dtrowAddTds As DataRow

        Call DataGateway.CheckDatabaseConnection()

        Call CheckTDSSalaryTDSComputationTable("")

        Dim lngID As Long = 0

        ' A blank hidden ID cell gives Val 0. No row is found, so a new one is created.
        lngID = CLng(Val(sprEntry_Sheet1.Cells(0, 7).Value))

        Dim strTdsTransactionTable As String

        Dim strTdsSQL As String

        ' The table name is built from strTaxYear and quoted with brackets for non-MySQL
        ' connections or backticks for MySQL.
        If Not blnIsMySql Then

            strTdsTransactionTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"

        Else

            strTdsTransactionTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"

        End If


        strTdsSQL = "Select * From " & strTdsTransactionTable & " Where ID =" & lngID

        dtblAddTDSChallan = Connect.GetTable(strTdsSQL)

        ' A new row stays detached from the table until it is added after the fields are filled.
        ' An existing row is edited in place.
        If dtblAddTDSChallan.Rows.Count = 0 Then

            dtrowAddTds = dtblAddTDSChallan.NewRow

        Else

            dtrowAddTds = dtblAddTDSChallan.Rows(0)

        End If

        dtrowAddTds("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrowAddTds("Quarter") = cboQuarter.Text
        dtrowAddTds("ReturnType") = cboReturnType.Text
        dtrowAddTds("EmployeeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        dtrowAddTds("EmpRefNo") = sprEntry_Sheet1.Cells(3, 1).Text
        dtrowAddTds("PAN") = sprEntry_Sheet1.Cells(2, 5).Text
        dtrowAddTds("PANFlag") = sprEntry_Sheet1.Cells(3, 5).Text
        dtrowAddTds("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        dtrowAddTds("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        ' Keeps only the text before the first hyphen, e.g. "ABC-Description" becomes "ABC". Text
        ' with no hyphen is stored whole.
        dtrowAddTds("TDSSection") = sprEntry_Sheet1.Cells(4, 1).Text.Split(New Char() {"-"c})(0)
        dtrowAddTds("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        dtrowAddTds("TotalTaxDeducted") = Val(sprEntry_Sheet1.Cells(1, 3).Value)
        dtrowAddTds("TDS") = Val(sprEntry_Sheet1.Cells(2, 3).Value)
        dtrowAddTds("Surcharge") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        dtrowAddTds("EduCess") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        dtrowAddTds("TotalTDS") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        dtrowAddTds("TDSYesNo") = sprEntry_Sheet1.Cells(6, 3).Text
        dtrowAddTds("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(5, 5).Value)
        ' Only the first character of the reason cell is stored.
        dtrowAddTds("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(0, 5).Text, 1)
        dtrowAddTds("CertNo") = sprEntry_Sheet1.Cells(1, 5).Text

        ' The challan tag from cell (2,7) is kept only when editing an existing ID; new records
        ' always start untagged.
        If lngID > 0 Then
            dtrowAddTds("TagedChallanID") = Val(sprEntry_Sheet1.Cells(2, 7).Value)
        Else
            dtrowAddTds("TagedChallanID") = 0
        End If

        ' For other return types UpdationMode is not written, so it keeps its loaded value or the
        ' column default.
        If cboReturnType.Text = "Revised" Then

            dtrowAddTds("UpdationMode") = cboUpdationMode.Text

        End If

        dtrowAddTds("DeducteeRecNo") = sprEntry_Sheet1.Cells(1, 7).Text
        dtrowAddTds("Pancounter") = sprEntry_Sheet1.Cells(5, 7).Text
        dtrowAddTds("Sex") = sprEntry_Sheet1.Cells(3, 7).Text
        dtrowAddTds("DOB") = sprEntry_Sheet1.Cells(4, 7).Text

        ' When the branch filter is "All", the branch comes from the grid's cell (4,5) instead of
        ' the combo.
        If cboBranch.Text = "All" Then

            dtrowAddTds("Branch") = sprEntry_Sheet1.Cells(4, 5).Text

        Else

            dtrowAddTds("Branch") = cboBranch.Text

        End If

        If sprEntry_Sheet1.Cells(0, 3).Text.Trim = "Y" Then

            dtrowAddTds("SurchargeApplicable") = 1

        Else

            dtrowAddTds("SurchargeApplicable") = 0

        End If

        ' Same test as before filling, so only a row created by NewRow is added; a loaded row
        ' already belongs to the table.
        If dtblAddTDSChallan.Rows.Count = 0 Then

            dtblAddTDSChallan.Rows.Add(dtrowAddTds)

        End If

        ' The same select text that loaded the table is passed back with it for the write.
        Call Connect.UpdateDataSet(strTdsSQL, dtblAddTDSChallan)

        ' The form is cleared only after the write; any earlier Exit Sub leaves the entry on
        ' screen for correction.
        Call ClearTransaction()
    End Sub
    ''' <summary>
    ''' The field is looked up twice by name. A DBNull gives defaultValue, which is an empty string
    ''' unless the caller passes another.
    ''' </summary>
    Private Function GetSafeValue(ByVal reader As IDataReader, ByVal field As String, Optional ByVal defaultValue As Object = "") As Object
        If IsDBNull(reader(field)) Then
            Return defaultValue
        Else
            Return reader(field)
        End If
    End Function

End Class
