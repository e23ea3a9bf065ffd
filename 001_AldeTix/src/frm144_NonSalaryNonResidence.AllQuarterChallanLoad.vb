' Replaces the challan grid of the Form 144 screen with every challan saved for the current
' assessee, financial year and return type, across all quarters. The click handler builds one
' query against TDS_ComputationChallan, asks for confirmation and empties sprChallan_Sheet1. It
' then reads rows through the SQL Server reader or the MySQL reader, chosen by the shared
' blnIsMySql flag, and both branches fill the same thirty columns. Each row is coloured from its
' match status using the legend labels on the form. Finally cboChallanID is rebuilt so that its
' serial numbers line up with the rows just loaded.
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.UI.WebControls
Imports Microsoft.Web.WebView2.WinForms
Imports MySql.Data.MySqlClient
Imports Microsoft.Win32
Imports System.Data.SqlTypes

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the quarter list is set to All; any other choice shows an error and leaves
    ''' the grid untouched. The query has no Quarter condition, which is what pulls in challans from
    ''' every quarter, and FormType is fixed at 144.
    ''' </summary>
    Private Sub LoadAllQuaterChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadAllQuaterChallanToolStripMenuItem.Click

        Dim cmd As String = ""

        If cboQuarter.Text = "All" Then
            cmd = "Select * From TDS_ComputationChallan Where AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & lblFY.Text & "' And ReturnType ='" & cboReturnType.Text & "' And FormType='144' "
        Else
            ShowErrorMessage("Please Select All in Quater List")
            Exit Sub
        End If


        ' Only an explicit No stops here. The grid is cleared straight after, so this is the last
        ' point at which the existing rows survive.
        If ShowDialogMSG("This will clear the existing Challan Data and Load All Quater Challan.Do you want to continue.?") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' Setting RowCount to 0 drops every existing row together with its colour. Setting it back
        ' to 1 leaves a single empty row for the loop to start filling.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 1

        ' intRow is the grid row for the current record. After the loop it is reused as the
        ' counter for the ChallanID list.
        Dim intRow As Short = 0

        ' Both branches map the same fields to the same columns, so any change to the column
        ' layout has to be made in each of them.
        If blnIsMySql = False Then

            Dim dtr As SqlDataReader = GetReader(cmd)

            Do While dtr.Read()

                ' Keeps one spare empty row below the last filled one. With RowCount 1, the first
                ' record at row 0 grows the sheet to 2 and the second record at row 1 grows it to
                ' 3, so after N records RowCount is N + 1.
                If intRow >= sprChallan_Sheet1.RowCount - 1 Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If

                ' Column 0 holds the match status letter. A null becomes an empty string, which
                ' the Select below treats the same as U.
                sprChallan_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(dtr!ChallanMatchStatus), "", dtr!ChallanMatchStatus)

                ' M, P and U or blank borrow the back colour of the matching legend label, so
                ' recolouring a label recolours the loaded rows. Any other letter keeps the
                ' sheet's default colour.
                Select Case sprChallan_Sheet1.Cells(intRow, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                End Select


                sprChallan_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(dtr!ChallanID), "", dtr!ChallanID)
                sprChallan_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(dtr!UpdationMode), "", dtr!UpdationMode)
                sprChallan_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(dtr!TDSSection), "", dtr!TDSSection)
                ' The amount columns 4 to 10 go through Val, so a null or non-numeric value lands
                ' as the number 0 rather than as text.
                sprChallan_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(dtr!TDS), 0, dtr!TDS))
                sprChallan_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(dtr!Surcharge), 0, dtr!Surcharge))
                sprChallan_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(dtr!EduCess), 0, dtr!EduCess))
                '7 => interest
                sprChallan_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(dtr!Interest), 0, dtr!Interest))

                '8 => Fees
                sprChallan_Sheet1.Cells(intRow, 8).Value = Val(IIf(IsDBNull(dtr!Fees), 0, dtr!Fees))
                sprChallan_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(dtr!Other), 0, dtr!Other)) ' others

                sprChallan_Sheet1.Cells(intRow, 10).Value = Val(IIf(IsDBNull(dtr!TotalTaxDeposited), 0, dtr!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(intRow, 11).Text = IIf(IsDBNull(dtr!ModeOfDeposite), "", dtr!ModeOfDeposite)
                sprChallan_Sheet1.Cells(intRow, 12).Text = IIf(IsDBNull(dtr!BSRCode), "", dtr!BSRCode)
                sprChallan_Sheet1.Cells(intRow, 13).Text = IIf(IsDBNull(dtr!ChallanNo), "", dtr!ChallanNo)
                sprChallan_Sheet1.Cells(intRow, 14).Text = IIf(IsDBNull(dtr!DateOfDeposit), "", dtr!DateOfDeposit)
                sprChallan_Sheet1.Cells(intRow, 15).Text = IIf(IsDBNull(dtr!MinorHead), "", dtr!MinorHead)

                '16 => Interest 2
                sprChallan_Sheet1.Cells(intRow, 16).Value = IIf(IsDBNull(dtr!Interest2), 0, dtr!Interest2)

                '17 => Other 2
                sprChallan_Sheet1.Cells(intRow, 17).Value = IIf(IsDBNull(dtr!Other2), 0, dtr!Other2)

                sprChallan_Sheet1.Cells(intRow, 18).Text = IIf(IsDBNull(dtr!ChequeNo), "", dtr!ChequeNo)


                sprChallan_Sheet1.Cells(intRow, 18).Text = IIf(IsDBNull(dtr!MajorHead), "", dtr!MajorHead)
                ' Column 19 is blanked on every load, whatever it held before.
                sprChallan_Sheet1.Cells(intRow, 19).Text = ""
                ' A null pending balance shows as 0, whereas the text columns show an empty string
                ' for null.
                sprChallan_Sheet1.Cells(intRow, 20).Text = IIf(IsDBNull(dtr!PendingBalance), 0, dtr!PendingBalance)

                ' Columns 21 to 24 carry the previous deposit details only for a Revised return.
                ' For other return types they stay empty because the sheet was just cleared.
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(intRow, 21).Text = IIf(IsDBNull(dtr!LastTotalTaxDeposited), 0, dtr!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(intRow, 22).Text = IIf(IsDBNull(dtr!LastBSRCode), "", dtr!LastBSRCode)
                    sprChallan_Sheet1.Cells(intRow, 23).Text = IIf(IsDBNull(dtr!LastChallanNo), "", dtr!LastChallanNo)
                    sprChallan_Sheet1.Cells(intRow, 24).Text = IIf(IsDBNull(dtr!LastDateOfDeposit), "", dtr!LastDateOfDeposit)
                End If

                sprChallan_Sheet1.Cells(intRow, 25).Text = IIf(IsDBNull(dtr!ChallanDate), "", dtr!ChallanDate)
                sprChallan_Sheet1.Cells(intRow, 26).Text = IIf(IsDBNull(dtr!ChequeNo), "", dtr!ChequeNo)
                sprChallan_Sheet1.Cells(intRow, 27).Text = IIf(IsDBNull(dtr!ChequeDate), "", dtr!ChequeDate)
                sprChallan_Sheet1.Cells(intRow, 28).Text = IIf(IsDBNull(dtr!DrawanOnBank), "", dtr!DrawanOnBank)
                sprChallan_Sheet1.Cells(intRow, 29).Text = IIf(IsDBNull(dtr!ReceivingBank), "", dtr!ReceivingBank)

                intRow = intRow + 1

            Loop
            dtr.Close()

        Else

            ' The MySQL path repeats the SQL Server loop above field for field and differs only in
            ' using the reader returned by GetReaderMysql.
            Dim dtr As MySqlDataReader = GetReaderMysql(cmd)

            Do While dtr.Read()

                If intRow >= sprChallan_Sheet1.RowCount - 1 Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If

                sprChallan_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(dtr!ChallanMatchStatus), "", dtr!ChallanMatchStatus)

                Select Case sprChallan_Sheet1.Cells(intRow, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(intRow).BackColor = lblUnmatch.BackColor
                End Select

                sprChallan_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(dtr!ChallanID), "", dtr!ChallanID)
                sprChallan_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(dtr!UpdationMode), "", dtr!UpdationMode)
                sprChallan_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(dtr!TDSSection), "", dtr!TDSSection)
                sprChallan_Sheet1.Cells(intRow, 4).Value = Val(IIf(IsDBNull(dtr!TDS), 0, dtr!TDS))
                sprChallan_Sheet1.Cells(intRow, 5).Value = Val(IIf(IsDBNull(dtr!Surcharge), 0, dtr!Surcharge))
                sprChallan_Sheet1.Cells(intRow, 6).Value = Val(IIf(IsDBNull(dtr!EduCess), 0, dtr!EduCess))

                '7 => interest
                sprChallan_Sheet1.Cells(intRow, 7).Value = Val(IIf(IsDBNull(dtr!Interest), 0, dtr!Interest))

                '8 => Fees
                sprChallan_Sheet1.Cells(intRow, 8).Value = Val(IIf(IsDBNull(dtr!Fees), 0, dtr!Fees))
                sprChallan_Sheet1.Cells(intRow, 9).Value = Val(IIf(IsDBNull(dtr!Other), 0, dtr!Other)) ' others

                sprChallan_Sheet1.Cells(intRow, 10).Value = Val(IIf(IsDBNull(dtr!TotalTaxDeposited), 0, dtr!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(intRow, 11).Text = IIf(IsDBNull(dtr!ModeOfDeposite), "", dtr!ModeOfDeposite)
                sprChallan_Sheet1.Cells(intRow, 12).Text = IIf(IsDBNull(dtr!BSRCode), "", dtr!BSRCode)
                sprChallan_Sheet1.Cells(intRow, 13).Text = IIf(IsDBNull(dtr!ChallanNo), "", dtr!ChallanNo)
                sprChallan_Sheet1.Cells(intRow, 14).Text = IIf(IsDBNull(dtr!DateOfDeposit), "", dtr!DateOfDeposit)
                sprChallan_Sheet1.Cells(intRow, 15).Text = IIf(IsDBNull(dtr!MinorHead), "", dtr!MinorHead)

                '16 => Interest 2
                sprChallan_Sheet1.Cells(intRow, 16).Value = IIf(IsDBNull(dtr!Interest2), 0, dtr!Interest2)

                '17 => Other 2
                sprChallan_Sheet1.Cells(intRow, 17).Value = IIf(IsDBNull(dtr!Other2), 0, dtr!Other2)

                sprChallan_Sheet1.Cells(intRow, 18).Text = IIf(IsDBNull(dtr!ChequeNo), "", dtr!ChequeNo)
                sprChallan_Sheet1.Cells(intRow, 18).Text = IIf(IsDBNull(dtr!MajorHead), "", dtr!MajorHead)
                sprChallan_Sheet1.Cells(intRow, 19).Text = ""
                sprChallan_Sheet1.Cells(intRow, 20).Text = IIf(IsDBNull(dtr!PendingBalance), 0, dtr!PendingBalance)

                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(intRow, 21).Text = IIf(IsDBNull(dtr!LastTotalTaxDeposited), 0, dtr!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(intRow, 22).Text = IIf(IsDBNull(dtr!LastBSRCode), "", dtr!LastBSRCode)
                    sprChallan_Sheet1.Cells(intRow, 23).Text = IIf(IsDBNull(dtr!LastChallanNo), "", dtr!LastChallanNo)
                    sprChallan_Sheet1.Cells(intRow, 24).Text = IIf(IsDBNull(dtr!LastDateOfDeposit), "", dtr!LastDateOfDeposit)
                End If

                sprChallan_Sheet1.Cells(intRow, 25).Text = IIf(IsDBNull(dtr!ChallanDate), "", dtr!ChallanDate)
                sprChallan_Sheet1.Cells(intRow, 26).Text = IIf(IsDBNull(dtr!ChequeNo), "", dtr!ChequeNo)
                sprChallan_Sheet1.Cells(intRow, 27).Text = IIf(IsDBNull(dtr!ChequeDate), "", dtr!ChequeDate)
                sprChallan_Sheet1.Cells(intRow, 28).Text = IIf(IsDBNull(dtr!DrawanOnBank), "", dtr!DrawanOnBank)
                sprChallan_Sheet1.Cells(intRow, 29).Text = IIf(IsDBNull(dtr!ReceivingBank), "", dtr!ReceivingBank)

                intRow = intRow + 1

            Loop
            dtr.Close()

        End If

        ' The list is rebuilt from scratch: All and NotPrepared come first, then one serial number
        ' for each filled grid row. Three loaded challans therefore give All, NotPrepared, 1, 2,
        ' 3. NonEmptyRowCount does not count the spare blank row kept by the loop.
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((intRow + 1).ToString)
        Next

    End Sub

End Class
