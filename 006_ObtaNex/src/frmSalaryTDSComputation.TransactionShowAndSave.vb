' Loads, validates and saves salary TDS deduction rows for the selected financial year, and
' handles a few form buttons for challan download, deductor details and the Form 16 screen.
' ShowTransaction reads one row by ID from the year table named after lblFY and spreads its fields
' over fixed cells of sprEntry. SaveTransaction reads the same cells back, checks them, and writes
' them into that table. Column 7 of sprEntry holds the record ID and other keys, and both methods
' depend on it. Choice between SQL Server and MySQL comes from blnIsMySql, which sets the table
' quoting and, in ShowTransaction, the reader type.
Imports FarPoint.Win.Spread
Imports System.Runtime.InteropServices
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports MySql.Data.MySqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Web
Imports Newtonsoft.Json
Imports RestSharp
Imports System.Environment
Imports Syncfusion

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the challan download either through clsITD or through the Chrome download routine,
    ''' depending on the text picked in cbobrowser.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(sender As System.Object, e As System.EventArgs) Handles btnDownloadChallan.Click
        On Error GoTo L1

        ' An empty selection stops here with a message, so neither download path is reached.
        If cbobrowser.Text = "" Then
            ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Exit Sub
        End If

        ' Only the exact text "IncomeTaxPortal" takes this path; any other non-empty text falls
        ' through to DownLoadCINFileFromChrome.
        If cbobrowser.Text = "IncomeTaxPortal" Then
            Dim clsITD As New clsITD
            ' The date argument comes from clsITD.GetDateFromChallan, which reads the challan
            ' sheet, the return type and the year label, and is evaluated before loginITD runs.
            clsITD.loginITD("24QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, Me.lblFY.Text, clsITD.GetDateFromChallan(sprChallan_Sheet1, Me.cboReturnType.Text, lblFY.Text, "NonSalCorp"))
        Else
            DownLoadCINFileFromChrome()
        End If

L0:
        Exit Sub
' Any runtime error in the handler ends up here: it shows the message, then resumes at L0 so the
' handler exits quietly.
L1:
        MsgBox("Error at frmSalaryTDSComputation : cboPANFlag_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' The deductor group is hidden only when SaveDeductorInfo returns without error; on an error,
    ''' Resume L0 skips the hide and the group stays open for correction.
    ''' </summary>
    Private Sub btnOkDeductor_Click(sender As System.Object, e As System.EventArgs) Handles btnOkDeductor.Click
        On Error GoTo L1
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
L0:
        Exit Sub
L1:
        MsgBox("Error at frmSalaryTDSComputation : btnOkDeductor_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Closes the deductor panel without calling SaveDeductorInfo, so edits in it are not stored.
    ''' </summary>
    Private Sub btnCancelDeductor_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Opens one of two Form 16 screens depending on the financial year label, and passes it
    ''' lnAssesseeNo.
    ''' </summary>
    Private Sub btnF11_Click(sender As System.Object, e As System.EventArgs) Handles btnF11.Click
        ' This is a string comparison, not a numeric one. Labels in the same "YYYY-YYYY" shape
        ' sort by their leading year, so "2017-2018" goes to frmForm16 and "2018-2019" or later
        ' goes to frmForm16FY1819.
        If lblFY.Text < "2018-2019" Then
            frmForm16.lblAssesseeNo.Text = lnAssesseeNo
            frmForm16.Show()
            frmForm16.BringToFront()
        Else
            frmForm16FY1819.lblAssesseeNo.Text = lnAssesseeNo
            frmForm16FY1819.Show()
            frmForm16FY1819.BringToFront()

        End If
    End Sub

    ''' <summary>
    ''' Fills sprEntry from the row whose ID equals lnID in the current year table. When no row
    ''' matches, the grid keeps whatever it already showed.
    ''' </summary>
    Private Sub ShowTransaction(lnID As Long)
        On Error GoTo L1
        Dim strSQL As String
        Dim strFields As String
        Dim strTable As String
        ' Declared outside both branches so the error handler at L1 can close whichever reader was
        ' opened.
        Dim rsOpen As System.Data.IDataReader = Nothing

        ' Makes sure the connection is open and the salary TDS table is ready before the query
        ' runs.
        Call CheckDatabaseConnection()
        Call CheckTDSSalaryTDSComputationTable()
        strFields = "ID," &
            "UpdationMode," &
            "PaymentDate," &
            "DeductionDate," &
            "EmployeeName," &
            "EmpRefNo," &
            "TDSSection," &
            "AmountPaid," &
            "SurchargeApplicable," &
            "TotalTaxDeducted," &
            "TDS," &
            "Surcharge," &
            "EduCess," &
            "TotalTDS," &
            "ReasonForDeduction," &
            "CertNo," &
            "PAN," &
            "PANFlag," &
            "Branch," &
            "AmtAfterTDS," &
            "DeducteeRecNo," &
            "TagedChallanID," &
            "Sex," &
            "DOB," &
            "Pancounter"

        ' Each financial year has its own table, whose name ends with lblFY. SQL Server quotes the
        ' name in brackets and MySQL in backticks.
        If blnIsMySql = False Then
            strTable = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strTable = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
        End If


        ' lnID is a Long, so it is appended as a plain number.
        strSQL = "Select " & strFields & "  From " & strTable & " Where ID =" & lnID

        ' The two branches are identical apart from the reader type. A change to the cell layout
        ' must be made in both.
        If blnIsMySql = False Then

            Dim rsCheck As SqlClient.SqlDataReader

            rsCheck = Connect.GetReader(strSQL)
            rsOpen = rsCheck
            ' Only the first row is read. The grid layout is column 1 for payment data, column 3
            ' for tax amounts, column 5 for reason, certificate, PAN and branch, and column 7 for
            ' the ID and other keys that SaveTransaction reads back.
            If rsCheck.Read Then

                ' UpdationMode is loaded only for revised returns, matching SaveTransaction, which
                ' writes it only in that case.
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = rsCheck("UpdationMode")
                End If
                sprEntry_Sheet1.Cells(0, 1).Text = rsCheck("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = rsCheck("DeductionDate")
                sprEntry_Sheet1.Cells(2, 1).Text = rsCheck("EmployeeName")
                sprEntry_Sheet1.Cells(3, 1).Text = rsCheck("EmpRefNo")
                sprEntry_Sheet1.Cells(4, 1).Text = rsCheck("TDSSection")
                sprEntry_Sheet1.Cells(5, 1).Value = rsCheck("AmountPaid")
                ' The stored 1 or 0 becomes "Yes" or "No". SaveTransaction turns it back by
                ' testing the first letter for "Y".
                If rsCheck("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(0, 3).Text = "Yes"
                Else
                    sprEntry_Sheet1.Cells(0, 3).Text = "No"
                End If
                sprEntry_Sheet1.Cells(1, 3).Value = rsCheck("TotalTaxDeducted")
                sprEntry_Sheet1.Cells(2, 3).Value = rsCheck("TDS")
                sprEntry_Sheet1.Cells(3, 3).Value = rsCheck("Surcharge")
                sprEntry_Sheet1.Cells(4, 3).Value = rsCheck("EduCess")
                sprEntry_Sheet1.Cells(5, 3).Value = rsCheck("TotalTDS")
                ' The stored one-letter code is expanded to its full description. SaveTransaction
                ' keeps just the first character, so the text must keep starting with its code
                ' letter for the round trip to work. Any other code, including empty, shows a
                ' blank cell.
                Select Case rsCheck("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(0, 5).Text = "A  - In case of lower deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(0, 5).Text = "B - In case of no deduction on account of certificate under section 197"
                    Case "C"
                        sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case Else
                        sprEntry_Sheet1.Cells(0, 5).Text = ""
                End Select
                sprEntry_Sheet1.Cells(1, 5).Text = rsCheck("CertNo")
                sprEntry_Sheet1.Cells(2, 5).Text = rsCheck("PAN")
                sprEntry_Sheet1.Cells(3, 5).Text = rsCheck("PANFlag")
                ' The PAN cell is coloured from the flag by copying the back colours of
                ' lblPartialMAtch for "N" and lblMatch for "Y". An empty flag clears the colour,
                ' and any other value leaves the previous colour as it was.
                If sprEntry_Sheet1.Cells(3, 5).Text = "N" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "Y" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 5).Text = rsCheck("Branch")
                sprEntry_Sheet1.Cells(5, 5).Value = rsCheck("AmtAfterTDS")

                ' The ID is stored in (0,7), where SaveTransaction reads it to decide between
                ' updating an existing row and inserting a new one.
                sprEntry_Sheet1.Cells(0, 7).Text = rsCheck("ID")
                sprEntry_Sheet1.Cells(1, 7).Text = rsCheck("DeducteeRecNo")
                sprEntry_Sheet1.Cells(2, 7).Text = rsCheck("TagedChallanID")
                sprEntry_Sheet1.Cells(3, 7).Text = rsCheck("Sex")
                sprEntry_Sheet1.Cells(4, 7).Text = rsCheck("DOB")
                sprEntry_Sheet1.Cells(5, 7).Text = rsCheck("Pancounter")
            End If
            rsCheck.Close()
        Else
            ' MySQL path: same field-to-cell mapping as above, read through a MySqlDataReader.
            Dim rsCheck As MySqlDataReader
            rsCheck = Connect.GetReaderMysql(strSQL)
            rsOpen = rsCheck
            If rsCheck.Read Then

                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = rsCheck("UpdationMode")
                End If
                sprEntry_Sheet1.Cells(0, 1).Text = rsCheck("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = rsCheck("DeductionDate")
                sprEntry_Sheet1.Cells(2, 1).Text = rsCheck("EmployeeName")
                sprEntry_Sheet1.Cells(3, 1).Text = rsCheck("EmpRefNo")
                sprEntry_Sheet1.Cells(4, 1).Text = rsCheck("TDSSection")
                sprEntry_Sheet1.Cells(5, 1).Value = rsCheck("AmountPaid")
                If rsCheck("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(0, 3).Text = "Yes"
                Else
                    sprEntry_Sheet1.Cells(0, 3).Text = "No"
                End If
                sprEntry_Sheet1.Cells(1, 3).Value = rsCheck("TotalTaxDeducted")
                sprEntry_Sheet1.Cells(2, 3).Value = rsCheck("TDS")
                sprEntry_Sheet1.Cells(3, 3).Value = rsCheck("Surcharge")
                sprEntry_Sheet1.Cells(4, 3).Value = rsCheck("EduCess")
                sprEntry_Sheet1.Cells(5, 3).Value = rsCheck("TotalTDS")
                Select Case rsCheck("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(0, 5).Text = "A  - In case of lower deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(0, 5).Text = "B - In case of no deduction on account of certificate under section 197"
                    Case "C"
                        sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case Else
                        sprEntry_Sheet1.Cells(0, 5).Text = ""
                End Select
                sprEntry_Sheet1.Cells(1, 5).Text = rsCheck("CertNo")
                sprEntry_Sheet1.Cells(2, 5).Text = rsCheck("PAN")
                sprEntry_Sheet1.Cells(3, 5).Text = rsCheck("PANFlag")
                If sprEntry_Sheet1.Cells(3, 5).Text = "N" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "Y" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 5).Text = rsCheck("Branch")
                sprEntry_Sheet1.Cells(5, 5).Value = rsCheck("AmtAfterTDS")

                sprEntry_Sheet1.Cells(0, 7).Text = rsCheck("ID")
                sprEntry_Sheet1.Cells(1, 7).Text = rsCheck("DeducteeRecNo")
                sprEntry_Sheet1.Cells(2, 7).Text = rsCheck("TagedChallanID")

                sprEntry_Sheet1.Cells(3, 7).Text = rsCheck("Sex")
                sprEntry_Sheet1.Cells(4, 7).Text = rsCheck("DOB")
                sprEntry_Sheet1.Cells(5, 7).Text = rsCheck("Pancounter")
            End If
            rsCheck.Close()
        End If

L0:
        Exit Sub
L1:
        ' The reader opened before the failure is closed here, because the normal Close calls are
        ' skipped when an error jumps out of the branch.
        If rsOpen IsNot Nothing Then rsOpen.Close()
        MsgBox("Error at frmSalaryTDSComputation : ShowTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Checks the entry grid, then inserts or updates one row in the year table. The grid is
    ''' cleared only when the save finishes without error.
    ''' </summary>
    Private Sub SaveTransaction()
        On Error GoTo L5
        ' Any quarter text other than Q1 to Q4 is rejected, because the date-range check below
        ' needs a known quarter.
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
        ' A PAN is always required. The reference-number rule below applies only to the three
        ' placeholder PAN values.
        If sprEntry_Sheet1.Cells(2, 5).Text = "" Then
            MsgBox("Please PAN of the Employee Not present. First make the entry of PAN in Deductee Master", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' For PAN values PANAPPLIED, PANINVALID or PANNOTAVBL, the employee reference number in
        ' (3,1) must also be filled in.
        Select Case sprEntry_Sheet1.Cells(2, 5).Text
            Case "PANAPPLIED", "PANINVALID", "PANNOTAVBL"
                If sprEntry_Sheet1.Cells(3, 1).Text = "" Then
                    MsgBox("Employee Reference No. must be provided where PAN is PANAPPLIED, PANNOTAVBL, PANINVALID.", MsgBoxStyle.Information)
                    sprEntry.Focus()
                    sprEntry_Sheet1.SetActiveCell(3, 1)
                    Exit Sub
                End If
        End Select

        ' A zero or non-numeric amount is allowed only when the updation mode is "Delete".
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
            MsgBox("Please give Amount Paid or Credited before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If

        ' An invalid deduction date is allowed only in "Delete" mode. In that case the quarter
        ' range check is skipped as well.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False Then
            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        Else
            Dim strStartMonth As String = ""
            Dim strEndMonth As String = ""
            ' Quarter bounds are built as dd/MM/yyyy text. Q1 to Q3 use the first four characters
            ' of lblFY and Q4 uses the last four. With "2018-2019", Q3 covers 01/10/2018 to
            ' 31/12/2018 and Q4 covers 01/01/2019 to 31/03/2019.
            Select Case cboQuarter.Text
                Case "Q1"
                    strStartMonth = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strEndMonth = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    strStartMonth = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strEndMonth = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    strStartMonth = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strEndMonth = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    strStartMonth = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    strEndMonth = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select
            ' CDate parses these strings using the current culture's date order, and both bounds
            ' are inclusive.
            If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(strStartMonth) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(strEndMonth) Then
                MsgBox("Date of Deduction must be within the Quarter ", MsgBoxStyle.Information)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        End If


        Dim strSQL As String
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim lnID As Long
        Dim strTable As String

        Call CheckDatabaseConnection()
        Call CheckTDSSalaryTDSComputationTable()
        lnID = 0
        ' The hidden ID cell is 0 for a new entry. Val also gives 0 for empty text, so the SELECT
        ' below returns no row and a new one is created.
        lnID = Val(sprEntry_Sheet1.Cells(0, 7).Value)

        If blnIsMySql = False Then
            strTable = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
        Else
            strTable = "`TDS_SalaryTDSTransaction_" & lblFY.Text & "`"
        End If

        ' The same SELECT text is later passed to Connect.UpdateDataSet along with the table.
        strSQL = "Select * From " & strTable & " Where ID =" & lnID
        dt = Connect.GetTable(strSQL)
        ' No match means insert: a new row is built from the table's schema and added only at the
        ' end. Otherwise the fetched row is edited in place.
        If dt.Rows.Count = 0 Then
            dr = dt.NewRow()
        Else
            dr = dt.Rows(0)
        End If
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr("Quarter") = cboQuarter.Text
        dr("ReturnType") = Me.cboReturnType.Text
        ' The employee name goes through ReplaceSpecialCharacter. The other text fields are stored
        ' as typed.
        dr("EmployeeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        dr("EmpRefNo") = sprEntry_Sheet1.Cells(3, 1).Text
        dr("PAN") = sprEntry_Sheet1.Cells(2, 5).Text
        dr("PANFlag") = sprEntry_Sheet1.Cells(3, 5).Text
        dr("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        dr("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text
        dr("TDSSection") = sprEntry_Sheet1.Cells(4, 1).Text
        dr("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value)
        dr("TotalTaxDeducted") = Val(sprEntry_Sheet1.Cells(1, 3).Value)
        dr("TDS") = Val(sprEntry_Sheet1.Cells(2, 3).Value)
        dr("Surcharge") = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        dr("EduCess") = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        dr("TotalTDS") = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        dr("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(5, 5).Value)
        ' Only the leading code letter of the reason description is stored, for example "A" from
        ' the section 197 lower-deduction text.
        dr("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(0, 5).Text, 1)
        dr("CertNo") = sprEntry_Sheet1.Cells(1, 5).Text
        ' A new row never carries a tagged challan; only an existing row keeps the value shown in
        ' (2,7).
        If lnID > 0 Then
            dr("TagedChallanID") = Val(sprEntry_Sheet1.Cells(2, 7).Value)
        Else
            dr("TagedChallanID") = 0
        End If

        ' For revised returns, the previous values come from the active row of sprTransDetails,
        ' columns 23 to 29. That row must be the one being edited, or wrong prior values are
        ' saved.
        If Me.cboReturnType.Text = "Revised" Then
            dr("UpdationMode") = cboUpdationMode.Text
            dr("LastPAN") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 23).Text
            dr("LastPANRefNo") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 24).Text
            dr("LastTotalTDSDeducted") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 25).Value)
            dr("LastTotalTDSDeposited") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 26).Value)
            dr("LastTDS") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 27).Value)
            dr("LastSurcharge") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 28).Value)
            dr("LastEduCess") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 29).Value)
        End If

        dr("DeducteeRecNo") = sprEntry_Sheet1.Cells(1, 7).Text
        dr("Pancounter") = sprEntry_Sheet1.Cells(5, 7).Text
        dr("Sex") = sprEntry_Sheet1.Cells(3, 7).Text
        dr("DOB") = sprEntry_Sheet1.Cells(4, 7).Text
        ' Surcharge is stored as 1 when the cell text starts with "Y" after trimming, and as 0 for
        ' anything else, including empty text.
        If Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(0, 3).Text.Trim, 1) = "Y" Then
            dr("SurchargeApplicable") = 1
        Else
            dr("SurchargeApplicable") = 0
        End If

        ' When the branch filter is "All", the branch shown in the grid is kept. Any specific
        ' branch selected in cboBranch replaces it.
        If cboBranch.Text = "All" Then
            dr("Branch") = sprEntry_Sheet1.Cells(4, 5).Text
        Else
            dr("Branch") = Me.cboBranch.Text
        End If
        ' Only a new row needs adding. An existing row is already in dt and is marked modified by
        ' the edits above.
        If dt.Rows.Count = 0 Then dt.Rows.Add(dr)

        Connect.UpdateDataSet(strSQL, dt)
        ' The entry grid is cleared only after the update call returns without error; a failed
        ' save leaves the values in place.
        Call ClearTransaction()
L4:
        Exit Sub
' An error anywhere in the checks or the save shows a message and exits without clearing the grid.
L5:
        MsgBox("Error at frmSalaryTDSComputation : SaveTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L4
    End Sub

End Class
