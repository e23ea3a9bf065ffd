' Loads every challan saved for the current assessee, financial year and return type of form 140
' into the challan grid, covering all quarters at once. It runs only when the quarter list is set
' to All and the user confirms that the grid will be cleared. Rows come from SQL Server or MySQL
' depending on TaxPro_TDS.blnIsMySql, and both branches fill the grid columns the same way.
' Afterwards the challan selector is rebuilt with one numbered entry per filled grid row.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocIO
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports SHDocVw
Imports mshtml
Imports OpenQA.Selenium.Support.UI
Imports System.ServiceModel.Channels
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Data.OleDb
Imports HtmlAgilityPack
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Web
Imports System.Web.UI
Imports System.Security
Imports System.ServiceModel.Description
Imports System.Xml.XPath
Imports MySql.Data.MySqlClient

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the grid's contents rather than merging with them, so any unsaved challan edits in
    ''' the grid are lost once the user confirms.
    ''' </summary>
    Private Sub LoadAllQuaterChallanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadAllQuaterChallanToolStripMenuItem.Click

        Dim I As Short
        Dim OleDbCommand As String = ""

        ' The query has no quarter condition, so it returns the challans of every quarter. Val
        ' turns a non-numeric assessee label into 0. Single quotes in the FY and return type are
        ' doubled so the value stays inside its quoted literal. There is no ORDER BY, so rows
        ' appear in whatever order the database returns them.
        If cboQuarter.Text = "All" Then
            OleDbCommand = "Select * From TDS_ComputationChallan Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FY = '" & Replace(lblFY.Text, "'", "''") & "' And ReturnType ='" & Replace(cboReturnType.Text, "'", "''") & "' And FormType='140' "
        Else
            ' Any quarter other than All stops here, before the confirmation prompt, so the grid
            ' is left untouched.
            TaxPro_TDS.ShowErrorMessage("Please Select All in Quater List")
            Exit Sub
        End If
        ' Answering No leaves the grid as it was. Only after a Yes is anything cleared.
        If TaxPro_TDS.ShowDialogMSG("This will clear the existing Challan Data and Load All Quater Challan.Do you want to continue.?") = System.Windows.Forms.DialogResult.No Then Exit Sub

        ' Dropping to zero rows discards every old cell value and row colour. Going straight to 1
        ' would keep the old first row. The single blank row left behind is what the growth check
        ' below builds on.
        sprChallan_Sheet1.RowCount = 0
        sprChallan_Sheet1.RowCount = 1

        I = 0
        ' Both branches run the same query text and fill identical columns. A change to the column
        ' layout must be made in both.
        If TaxPro_TDS.blnIsMySql = False Then
            Dim rs As SqlDataReader
            rs = GetReader(OleDbCommand)
            Do While rs.Read() = True
                ' The sheet is kept one row longer than the data, so a blank row always stays at
                ' the end. For example, starting from RowCount 1: record 0 grows it to 2, record 1
                ' to 3, and record 2 to 4, leaving three filled rows and one spare.
                If I >= (sprChallan_Sheet1.RowCount - 1) Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If
                ' A null status becomes an empty string, which the Select below treats the same as
                ' U.
                sprChallan_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(rs!ChallanMatchStatus), "", rs!ChallanMatchStatus)
                ' Row colours copy the legend labels: M uses the matched colour, P the partial
                ' colour, and U or blank the unmatched colour. Any other code keeps the default
                ' colour of a freshly created row.
                Select Case sprChallan_Sheet1.Cells(I, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(I).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(I).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(I).BackColor = lblUnmatch.BackColor
                End Select
                sprChallan_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(rs!ChallanID), "", rs!ChallanID)
                sprChallan_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(rs!UpdationMode), "", rs!UpdationMode)
                sprChallan_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(rs!TDSSection), "", rs!TDSSection)
                ' Amount columns 4 to 10 default to 0 when null and go through Val, so they hold
                ' numbers rather than text.
                sprChallan_Sheet1.Cells(I, 4).Value = Val(IIf(IsDBNull(rs!TDS), 0, rs!TDS))
                sprChallan_Sheet1.Cells(I, 5).Value = Val(IIf(IsDBNull(rs!Surcharge), 0, rs!Surcharge))
                sprChallan_Sheet1.Cells(I, 6).Value = Val(IIf(IsDBNull(rs!EduCess), 0, rs!EduCess))
                sprChallan_Sheet1.Cells(I, 7).Value = Val(IIf(IsDBNull(rs!Interest), 0, rs!Interest))
                sprChallan_Sheet1.Cells(I, 8).Value = Val(IIf(IsDBNull(rs!Fees), 0, rs!Fees))
                sprChallan_Sheet1.Cells(I, 9).Value = Val(IIf(IsDBNull(rs!Other), 0, rs!Other))
                sprChallan_Sheet1.Cells(I, 10).Value = Val(IIf(IsDBNull(rs!TotalTaxDeposited), 0, rs!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(I, 11).Text = IIf(IsDBNull(rs!ModeOfDeposite), "", rs!ModeOfDeposite)
                sprChallan_Sheet1.Cells(I, 12).Text = IIf(IsDBNull(rs!BSRCode), "", rs!BSRCode)
                sprChallan_Sheet1.Cells(I, 13).Text = IIf(IsDBNull(rs!ChallanNo), "", rs!ChallanNo)
                sprChallan_Sheet1.Cells(I, 14).Text = IIf(IsDBNull(rs!DateOfDeposit), "", rs!DateOfDeposit)
                sprChallan_Sheet1.Cells(I, 15).Text = IIf(IsDBNull(rs!MinorHead), "", rs!MinorHead)
                ' Columns 16 and 17 take the stored value directly without Val, so a non-null
                ' value is kept in its database type.
                sprChallan_Sheet1.Cells(I, 16).Value = IIf(IsDBNull(rs!Interest2), 0, rs!Interest2)
                sprChallan_Sheet1.Cells(I, 17).Value = IIf(IsDBNull(rs!Other2), 0, rs!Other2)
                sprChallan_Sheet1.Cells(I, 18).Text = IIf(IsDBNull(rs!ChequeNo), "", rs!ChequeNo)
                sprChallan_Sheet1.Cells(I, 18).Text = IIf(IsDBNull(rs!MajorHead), "", rs!MajorHead)
                sprChallan_Sheet1.Cells(I, 19).Text = ""
                ' A null pending balance is written as the text "0" because this cell is set
                ' through Text.
                sprChallan_Sheet1.Cells(I, 20).Text = IIf(IsDBNull(rs!PendingBalance), 0, rs!PendingBalance)
                ' Previous deposit details in columns 21 to 24 are filled only for revised
                ' returns. For other return types these cells stay blank, since every row was
                ' recreated above.
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(I, 21).Text = IIf(IsDBNull(rs!LastTotalTaxDeposited), 0, rs!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(I, 22).Text = IIf(IsDBNull(rs!LastBSRCode), "", rs!LastBSRCode)
                    sprChallan_Sheet1.Cells(I, 23).Text = IIf(IsDBNull(rs!LastChallanNo), "", rs!LastChallanNo)
                    sprChallan_Sheet1.Cells(I, 24).Text = IIf(IsDBNull(rs!LastDateOfDeposit), "", rs!LastDateOfDeposit)
                End If
                ' Columns 25 to 29 hold challan and cheque details. Nulls become empty text.
                sprChallan_Sheet1.Cells(I, 25).Text = IIf(IsDBNull(rs!ChallanDate), "", rs!ChallanDate)
                sprChallan_Sheet1.Cells(I, 26).Text = IIf(IsDBNull(rs!ChequeNo), "", rs!ChequeNo)
                sprChallan_Sheet1.Cells(I, 27).Text = IIf(IsDBNull(rs!ChequeDate), "", rs!ChequeDate)
                sprChallan_Sheet1.Cells(I, 28).Text = IIf(IsDBNull(rs!DrawanOnBank), "", rs!DrawanOnBank)
                sprChallan_Sheet1.Cells(I, 29).Text = IIf(IsDBNull(rs!ReceivingBank), "", rs!ReceivingBank)
                I = I + 1
            Loop
            ' Closing the reader here happens only after the loop has read every row.
            rs.Close()
        Else
            ' MySQL path. It mirrors the SQL Server loop line for line, including the spare-row
            ' growth and the colour rules.
            Dim rs As MySql.Data.MySqlClient.MySqlDataReader
            rs = GetReaderMysql(OleDbCommand)
            Do While rs.Read() = True
                If I >= (sprChallan_Sheet1.RowCount - 1) Then
                    sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
                End If
                sprChallan_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(rs!ChallanMatchStatus), "", rs!ChallanMatchStatus)
                Select Case sprChallan_Sheet1.Cells(I, 0).Text
                    Case "M"
                        sprChallan_Sheet1.Rows(I).BackColor = lblMatch.BackColor
                    Case "P"
                        sprChallan_Sheet1.Rows(I).BackColor = lblPartialMAtch.BackColor
                    Case "U", ""
                        sprChallan_Sheet1.Rows(I).BackColor = lblUnmatch.BackColor
                End Select
                sprChallan_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(rs!ChallanID), "", rs!ChallanID)
                sprChallan_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(rs!UpdationMode), "", rs!UpdationMode)
                sprChallan_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(rs!TDSSection), "", rs!TDSSection)
                sprChallan_Sheet1.Cells(I, 4).Value = Val(IIf(IsDBNull(rs!TDS), 0, rs!TDS))
                sprChallan_Sheet1.Cells(I, 5).Value = Val(IIf(IsDBNull(rs!Surcharge), 0, rs!Surcharge))
                sprChallan_Sheet1.Cells(I, 6).Value = Val(IIf(IsDBNull(rs!EduCess), 0, rs!EduCess))
                sprChallan_Sheet1.Cells(I, 7).Value = Val(IIf(IsDBNull(rs!Interest), 0, rs!Interest))
                sprChallan_Sheet1.Cells(I, 8).Value = Val(IIf(IsDBNull(rs!Fees), 0, rs!Fees))
                sprChallan_Sheet1.Cells(I, 9).Value = Val(IIf(IsDBNull(rs!Other), 0, rs!Other))
                sprChallan_Sheet1.Cells(I, 10).Value = Val(IIf(IsDBNull(rs!TotalTaxDeposited), 0, rs!TotalTaxDeposited))
                sprChallan_Sheet1.Cells(I, 11).Text = IIf(IsDBNull(rs!ModeOfDeposite), "", rs!ModeOfDeposite)
                sprChallan_Sheet1.Cells(I, 12).Text = IIf(IsDBNull(rs!BSRCode), "", rs!BSRCode)
                sprChallan_Sheet1.Cells(I, 13).Text = IIf(IsDBNull(rs!ChallanNo), "", rs!ChallanNo)
                sprChallan_Sheet1.Cells(I, 14).Text = IIf(IsDBNull(rs!DateOfDeposit), "", rs!DateOfDeposit)
                sprChallan_Sheet1.Cells(I, 15).Text = IIf(IsDBNull(rs!MinorHead), "", rs!MinorHead)
                sprChallan_Sheet1.Cells(I, 16).Value = IIf(IsDBNull(rs!Interest2), 0, rs!Interest2)
                sprChallan_Sheet1.Cells(I, 17).Value = IIf(IsDBNull(rs!Other2), 0, rs!Other2)
                sprChallan_Sheet1.Cells(I, 18).Text = IIf(IsDBNull(rs!ChequeNo), "", rs!ChequeNo)
                sprChallan_Sheet1.Cells(I, 18).Text = IIf(IsDBNull(rs!MajorHead), "", rs!MajorHead)
                sprChallan_Sheet1.Cells(I, 19).Text = ""
                sprChallan_Sheet1.Cells(I, 20).Text = IIf(IsDBNull(rs!PendingBalance), 0, rs!PendingBalance)
                ' As in the other branch, previous deposit details in columns 21 to 24 are loaded
                ' only for revised returns.
                If cboReturnType.Text = "Revised" Then
                    sprChallan_Sheet1.Cells(I, 21).Text = IIf(IsDBNull(rs!LastTotalTaxDeposited), 0, rs!LastTotalTaxDeposited)
                    sprChallan_Sheet1.Cells(I, 22).Text = IIf(IsDBNull(rs!LastBSRCode), "", rs!LastBSRCode)
                    sprChallan_Sheet1.Cells(I, 23).Text = IIf(IsDBNull(rs!LastChallanNo), "", rs!LastChallanNo)
                    sprChallan_Sheet1.Cells(I, 24).Text = IIf(IsDBNull(rs!LastDateOfDeposit), "", rs!LastDateOfDeposit)
                End If
                sprChallan_Sheet1.Cells(I, 25).Text = IIf(IsDBNull(rs!ChallanDate), "", rs!ChallanDate)
                sprChallan_Sheet1.Cells(I, 26).Text = IIf(IsDBNull(rs!ChequeNo), "", rs!ChequeNo)
                sprChallan_Sheet1.Cells(I, 27).Text = IIf(IsDBNull(rs!ChequeDate), "", rs!ChequeDate)
                sprChallan_Sheet1.Cells(I, 28).Text = IIf(IsDBNull(rs!DrawanOnBank), "", rs!DrawanOnBank)
                sprChallan_Sheet1.Cells(I, 29).Text = IIf(IsDBNull(rs!ReceivingBank), "", rs!ReceivingBank)
                I = I + 1
            Loop
            rs.Close()
        End If


        ' The selector is rebuilt from scratch, with two fixed entries followed by one number per
        ' loaded challan. With three loaded rows it lists All, NotPrepared, 1, 2 and 3.
        cboChallanID.Items.Clear()
        cboChallanID.Items.Add("All")
        cboChallanID.Items.Add("NotPrepared")
        ' Rows are counted with NonEmptyRowCount rather than RowCount, so the trailing blank row
        ' added by the growth check gets no number. If no challans were found, only the two fixed
        ' entries remain.
        For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            cboChallanID.Items.Add((I + 1).ToString)
        Next

    End Sub

End Class
