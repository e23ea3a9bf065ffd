' Replaces the challan grid on the salary TDS computation form with the challan rows stored for
' the current assessee, financial year and return type under form type 138. It goes ahead only
' when the quarter combo reads "All" and the user confirms the clearing prompt. A global flag
' selects whether the same query runs through a SQL Server reader or a MySQL reader. Both branches
' fill the same 30 grid columns in the same order, so a change to one column mapping has to be
' made twice. After loading, the challan ID combo is rebuilt from the number of filled rows.
Imports AldeTix.Connect
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.DocIO
Imports Syncfusion.DocIO.DLS
Imports MySql.Data.MySqlClient
Imports System.Linq
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs from the menu item and reads its filters straight from the form's labels and combos
    ''' rather than from parameters.
    ''' </summary>
    Private Sub LoadAllQuaterChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadAllQuaterChallanToolStripMenuItem.Click
        Dim strSql As String
        Dim rData As SqlDataReader
        Dim rDataMysql As MySqlDataReader

        ' As an Int16 the row counter tops out at 32,767, so a result larger than that raises an
        ' overflow inside the read loop.
        Dim i As Int16
        strSql = ""
        If cboQuarter.Text = "All" Then
            ' Val turns the assessee label into a number, so "12abc" becomes 12 and blank text
            ' becomes 0; FY and return type have single quotes doubled so they stay inside their
            ' SQL string literals.
            strSql = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType='138' "
        Else
            ' Any other quarter choice stops here, before the prompt and before the grid is
            ' touched.
            TaxPro_TDS.ShowErrorMessage("Please Select All in Quater List")
            Return
        End If
        ' Answering No leaves the existing grid rows intact, because the grid is cleared only
        ' after this check.
        If TaxPro_TDS.ShowDialogMSG("This will clear the existing Challan Data and " _
                               & "Load All Quater Challan.Do you want to continue.?") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Dropping to 0 removes every existing row and its colour; setting 1 then leaves a single
        ' blank row that trails the loaded data.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 1
        i = 0
        ' The flag picks the reader type; both branches send the same query text.
        If TaxPro_TDS.blnIsMySql = False Then
            rData = Connect.GetReader(strSql)
            Do While rData.Read
                ' Keeps one blank row after the row being written: with i = 0 and RowCount 1, 0 >=
                ' 0 adds a row, giving 2; after three records RowCount is 4.
                If i >= sprChallan_Sheet1.RowCount - 1 Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If

                ' The status code sets the row colour from the legend labels; "M", "P", "U" and
                ' blank are handled, and any other code leaves the row colour unchanged.
                sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rData!ChallanMatchStatus), "", rData!ChallanMatchStatus)
                Select Case sprChallan_Sheet1.Cells(i, 0).Text
                    Case "M" : sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                    Case "P" : sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                    Case "U", "" : sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                End Select

                ' IIf evaluates both branches, so the field is always read; the IsDBNull test only
                ' decides whether "" or the value lands in the cell.
                sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rData!ChallanID), "", rData!ChallanID)
                sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rData!UpdationMode), "", rData!UpdationMode)
                sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rData!TDSSection), "", rData!TDSSection)
                ' Amount columns 4 to 10 pass through Val, so a null becomes 0 and a numeric
                ' string becomes a Double.
                sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rData!TDS), 0, rData!TDS))
                sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rData!Surcharge), 0, rData!Surcharge))
                sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rData!EduCess), 0, rData!EduCess))
                sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rData!Interest), 0, rData!Interest))
                sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rData!Fees), 0, rData!Fees))
                sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rData!Other), 0, rData!Other))
                sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rData!TotalTaxDeposited), 0, rData!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rData!ModeOfDeposite), "", rData!ModeOfDeposite)
                sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rData!BSRCode), "", rData!BSRCode)
                sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rData!ChallanNo), "", rData!ChallanNo)
                sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rData!DateOfDeposit), "", rData!DateOfDeposit)
                sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rData!MinorHead), "", rData!MinorHead)
                ' Interest2 and Other2 are not passed through Val, so the cell gets the field's
                ' own type, or Integer 0 when null.
                sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rData!Interest2), 0, rData!Interest2)
                sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rData!Other2), 0, rData!Other2)
                sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rData!ChequeNo), "", rData!ChequeNo)
                ' Written after ChequeNo, MajorHead is what column 18 ends up holding; the cheque
                ' number appears in column 26.
                sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rData!MajorHead), "", rData!MajorHead)
                ' Column 19 is always left blank on load.
                sprChallan_Sheet1.Cells(i, 19).Text = ""
                ' Written to Text, so a null balance shows as "0" rather than staying empty.
                sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rData!PendingBalance), 0, rData!PendingBalance)


                ' Only Revised returns get the previous deposit details in columns 21 to 24; for
                ' other return types those cells keep the blank state from the clear.
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rData!LastTotalTaxDeposited), 0, rData!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rData!LastBSRCode), "", rData!LastBSRCode)
                    sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rData!LastChallanNo), "", rData!LastChallanNo)
                    sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rData!LastDateOfDeposit), "", rData!LastDateOfDeposit)
                End If

                ' Columns 25 to 29 hold the challan date and the cheque and bank details.
                sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rData!ChallanDate), "", rData!ChallanDate)
                sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rData!ChequeNo), "", rData!ChequeNo)
                sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rData!ChequeDate), "", rData!ChequeDate)
                sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rData!DrawanOnBank), "", rData!DrawanOnBank)
                sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rData!ReceivingBank), "", rData!ReceivingBank)

                i += 1

            Loop
            ' Closing the reader here ends the SQL Server branch before the combo is rebuilt.
            rData.Close()
        Else
            ' Mirrors the SQL Server loop above column for column, using the MySQL reader returned
            ' for the same query.
            rDataMysql = Connect.GetReaderMysql(strSql)
            Do While rDataMysql.Read
                If i >= sprChallan_Sheet1.RowCount - 1 Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If

                sprChallan_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(rDataMysql!ChallanMatchStatus), "", rDataMysql!ChallanMatchStatus)
                Select Case sprChallan_Sheet1.Cells(i, 0).Text
                    Case "M" : sprChallan_Sheet1.Rows(i).BackColor = lblMatch.BackColor
                    Case "P" : sprChallan_Sheet1.Rows(i).BackColor = lblPartialMAtch.BackColor
                    Case "U", "" : sprChallan_Sheet1.Rows(i).BackColor = lblUnmatch.BackColor
                End Select

                sprChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(rDataMysql!ChallanID), "", rDataMysql!ChallanID)
                sprChallan_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(rDataMysql!UpdationMode), "", rDataMysql!UpdationMode)
                sprChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(rDataMysql!TDSSection), "", rDataMysql!TDSSection)
                sprChallan_Sheet1.Cells(i, 4).Value = Val(IIf(IsDBNull(rDataMysql!TDS), 0, rDataMysql!TDS))
                sprChallan_Sheet1.Cells(i, 5).Value = Val(IIf(IsDBNull(rDataMysql!Surcharge), 0, rDataMysql!Surcharge))
                sprChallan_Sheet1.Cells(i, 6).Value = Val(IIf(IsDBNull(rDataMysql!EduCess), 0, rDataMysql!EduCess))
                sprChallan_Sheet1.Cells(i, 7).Value = Val(IIf(IsDBNull(rDataMysql!Interest), 0, rDataMysql!Interest))
                sprChallan_Sheet1.Cells(i, 8).Value = Val(IIf(IsDBNull(rDataMysql!Fees), 0, rDataMysql!Fees))
                sprChallan_Sheet1.Cells(i, 9).Value = Val(IIf(IsDBNull(rDataMysql!Other), 0, rDataMysql!Other))
                sprChallan_Sheet1.Cells(i, 10).Value = Val(IIf(IsDBNull(rDataMysql!TotalTaxDeposited), 0, rDataMysql!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(rDataMysql!ModeOfDeposite), "", rDataMysql!ModeOfDeposite)
                sprChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(rDataMysql!BSRCode), "", rDataMysql!BSRCode)
                sprChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(rDataMysql!ChallanNo), "", rDataMysql!ChallanNo)
                sprChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(rDataMysql!DateOfDeposit), "", rDataMysql!DateOfDeposit)
                sprChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(rDataMysql!MinorHead), "", rDataMysql!MinorHead)
                sprChallan_Sheet1.Cells(i, 16).Value = IIf(IsDBNull(rDataMysql!Interest2), 0, rDataMysql!Interest2)
                sprChallan_Sheet1.Cells(i, 17).Value = IIf(IsDBNull(rDataMysql!Other2), 0, rDataMysql!Other2)
                sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rDataMysql!ChequeNo), "", rDataMysql!ChequeNo)
                sprChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(rDataMysql!MajorHead), "", rDataMysql!MajorHead)
                sprChallan_Sheet1.Cells(i, 19).Text = ""
                sprChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(rDataMysql!PendingBalance), 0, rDataMysql!PendingBalance)

                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(rDataMysql!LastTotalTaxDeposited), 0, rDataMysql!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(rDataMysql!LastBSRCode), "", rDataMysql!LastBSRCode)
                    sprChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(rDataMysql!LastChallanNo), "", rDataMysql!LastChallanNo)
                    sprChallan_Sheet1.Cells(i, 24).Text = IIf(IsDBNull(rDataMysql!LastDateOfDeposit), "", rDataMysql!LastDateOfDeposit)
                End If

                sprChallan_Sheet1.Cells(i, 25).Text = IIf(IsDBNull(rDataMysql!ChallanDate), "", rDataMysql!ChallanDate)
                sprChallan_Sheet1.Cells(i, 26).Text = IIf(IsDBNull(rDataMysql!ChequeNo), "", rDataMysql!ChequeNo)
                sprChallan_Sheet1.Cells(i, 27).Text = IIf(IsDBNull(rDataMysql!ChequeDate), "", rDataMysql!ChequeDate)
                sprChallan_Sheet1.Cells(i, 28).Text = IIf(IsDBNull(rDataMysql!DrawanOnBank), "", rDataMysql!DrawanOnBank)
                sprChallan_Sheet1.Cells(i, 29).Text = IIf(IsDBNull(rDataMysql!ReceivingBank), "", rDataMysql!ReceivingBank)
                i += 1
            Loop
            ' Closes the MySQL reader once all matching rows have been copied.
            rDataMysql.Close()
        End If
        ' The list is rebuilt: "All" and "NotPrepared" keep indexes 0 and 1, then one number per
        ' loaded receipt (the trailing blank row is not counted). For example, 3 receipts give
        ' All, NotPrepared, "1", "2" and "3".
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' The counter i is reused as the loop variable, so its earlier value, the number of
        ' records read, is overwritten here.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((i + 1).ToString)
        Next
    End Sub
End Class
