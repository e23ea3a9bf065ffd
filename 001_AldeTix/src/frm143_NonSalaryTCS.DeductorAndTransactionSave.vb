' Saves and reloads Form 143 non-salary TCS data for the current assessee through three form
' methods. SaveDeductorInfo replaces the single deductor row for the assessee, FY, return type and
' quarter by deleting it and inserting a fresh row built from the form's text boxes and combos.
' SaveTransaction validates the sprEntry grid, then inserts or updates one row, keyed by ID, in a
' per-tax-year transaction table. ShowTransaction reads such a row back into the same grid cells,
' so the ID it places in cell (0,7) tells the next SaveTransaction to update instead of insert.
' Each query builds its table name from blnIsMySql and strTaxYear.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Web.UI
Imports System.Math
Imports System.Net.Mail
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Newtonsoft.Json
Imports RestSharp
Imports System.ComponentModel
Imports Microsoft.Web.WebView2
Imports MySql.Data.MySqlClient
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports Syncfusion.DocIO

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the deductor record as delete-then-insert, not as an in-place update. The rows read
    ''' just before the delete are kept so they can be written back if the insert fails or an error
    ''' is raised after the delete.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        On Error GoTo Err_Handler

        Dim tblEntry As DataTable
        Dim strSQL As String
        Dim rowMain As DataRow

        tblEntry = New DataTable

        ' Both checks run before any SQL is built or executed in this method.
        CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()

        ' The assessee number goes in unquoted through Val, so a blank label becomes 0. Text
        ' values have single quotes doubled so an apostrophe cannot end the SQL literal. Form is
        ' always the fixed text 143.
        strSQL = "Delete From TDSComputationDeductorInfoTY " & _
                 " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & _
                 " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Form ='" & "143" & "' " & _
                 "  And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"
        ' Swapping "Delete From" for "Select * From" reuses the same WHERE clause, so tblOld holds
        ' exactly the rows the delete is about to remove.
        Dim tblOld As DataTable = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        ' blnDeleted stays False until RunSql returns, so the error handler only restores rows
        ' once the delete has been attempted.
        Dim blnDeleted As Boolean = RunSql(strSQL)

        ' Running the same key query after the delete returns a table with the target schema and,
        ' once the delete has succeeded, no rows. The single new row added to it is then written
        ' as an insert.
        strSQL = "Select * From TDSComputationDeductorInfoTY" & _
                 " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & _
                 " And FY='" & Replace(lblFY.Text, "'", "''") & "' And Form ='" & "143" & "' " & _
                 "  And ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'" & _
                 " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "'"
        tblEntry = Connect.GetTable(strSQL)
        rowMain = tblEntry.NewRow

        ' The key columns (AssesseeNo, Form, FY, ReturnType, Quarter) are filled from the same
        ' values used in the delete, so the next save finds and replaces this row.
        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowMain("Form") = "143"
        rowMain("FY") = lblFY.Text
        rowMain("ReturnType") = cboReturnType.Text
        rowMain("Quarter") = cboQuarter.Text
        rowMain("PAN") = txtPAN.Text
        ' Deductor name, branch, responsible-person name and designation pass through
        ' ReplaceSpecialCharacter. The address, contact and code fields are stored as typed.
        rowMain("DeductorName") = ReplaceSpecialCharacter(txtDeductorName.Text)
        rowMain("Branch") = ReplaceSpecialCharacter(txtBranch.Text)
        rowMain("DeductorType") = cboDeductorType.Text
        rowMain("LastDeductorType") = cboLastDeductorType.Text
        rowMain("FlatNo") = txtFlatNo.Text
        rowMain("Premise") = txtPremise.Text
        rowMain("Road") = txtRoad.Text
        rowMain("Area") = txtArea.Text
        rowMain("City") = txtCity.Text
        rowMain("State") = cboState.Text
        rowMain("PIN") = txtPIN.Text
        rowMain("STD1") = txtSTD.Text
        rowMain("Phone1") = txtPhone.Text
        rowMain("Email1") = txtEmail.Text
        rowMain("AIN") = txtAIN.Text
        rowMain("MinistryState") = cboMinistryState.Text
        rowMain("MinistryName") = cboMinistry.Text
        rowMain("MinistryOtherName") = txtMinistryOther.Text
        rowMain("PRName") = ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN and PreviousAckNo are written only when the column exists, so a table without them
        ' still saves the remaining fields.
        If tblEntry.Columns.Contains("PRPAN") = True Then
            rowMain("PRPAN") = txtPRPAN.Text
        End If
        rowMain("PRDesignation") = ReplaceSpecialCharacter(txtPRDesignation.Text)
        rowMain("PRFlat") = txtPRFlat.Text
        rowMain("PRPremises") = txtPRPremise.Text
        rowMain("PRRoad") = txtPRRoad.Text
        rowMain("PRArea") = txtPRArea.Text
        rowMain("PRCity") = txtPRTown.Text
        rowMain("PRState") = cboPRState.Text
        rowMain("PRPIN") = txtPRPIN.Text
        rowMain("PRSTD1") = txtPRSTD.Text
        rowMain("PRPhone1") = txtPRPhone.Text
        rowMain("PREmail1") = txtPREmail.Text
        rowMain("PRCountry") = Trim(txtPRCountry.Text)
        If tblEntry.Columns.Contains("PreviousAckNo") = True Then
            rowMain("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        rowMain("OriginalReceiptNo") = txtOrgReceiptNo.Text
        rowMain("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        rowMain("ConsolidateHashCode") = txtConsolidateHash.Text
        ' Only one row is ever added per save, which keeps the deductor data to one row per key.
        tblEntry.Rows.Add(rowMain)
        ' If the new row cannot be written, the rows read before the delete are written back.
        If UpdateDataSet(strSQL, tblEntry) = False Then Connect.RestoreRows(strSQL, tblOld)

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frm143_NonSalaryTCS : SaveDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' An error after the delete writes back the rows read before it.
        If blnDeleted Then Connect.RestoreRows(strSQL, tblOld)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Validates the entry grid, then writes one transaction row. Any failed check shows a message,
    ''' focuses sprEntry, moves the active cell to the offending cell and leaves without touching
    ''' the database.
    ''' </summary>
    Private Sub SaveTransaction()
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim TblEntry As DataTable
        Dim rowMain As DataRow
        Dim tableName As String
        Dim strPayFromDt As String
        Dim strPayToDt As String
        Dim strPANValue() As String

        ' The quarter must be exactly Q1 to Q4. A blank or other text stops the save because the
        ' date-range check below depends on it.
        If cboQuarter.Text <> "Q1" And cboQuarter.Text <> "Q2" And cboQuarter.Text <> "Q3" And cboQuarter.Text <> "Q4" Then
            MsgBox("Select the Quarter for which you want to make the Transaction",MsgBoxStyle.Information,Nothing)
            cboQuarter.Focus() : Exit Sub
        End If

        ' Cells (2,1), (3,1) and (4,1) hold deductee name, nature of payment and the deposited
        ' Yes/No flag, and each must be non-empty.
        If sprEntry_Sheet1.Cells(2, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction",MsgBoxStyle.Information,Nothing)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(2, 1)
            Exit Sub
        End If

        If sprEntry_Sheet1.Cells(3, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Nature of Payment or Not before Saving the Transaction",MsgBoxStyle.Information,Nothing)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(3, 1)
            Exit Sub
        End If
        If sprEntry_Sheet1.Cells(4, 1).Text = "" Then
            MsgBox("Please check Whether the total amount of tax deducted has been deposited (Yes/No)",MsgBoxStyle.Information,Nothing)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(4, 1)
            Exit Sub
        End If
        ' A zero or non-numeric amount is refused except in Delete mode, where a row can be saved
        ' with no amount.
        If Val(sprEntry_Sheet1.Cells(5, 1).Value) = 0 And cboUpdationMode.Text <> "Delete" Then
            MsgBox("Please give Amount Received/Debited before Saving the Transaction",MsgBoxStyle.Information,Nothing)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If
        ' Traced cases: with a blank deduction date and a total tax of 500 in cell (0,5), the save
        ' is refused unless the mode is Delete. With a blank date and a total tax of 0, control
        ' reaches the Else branch, IsDate fails and the save continues with no date. With a valid
        ' date outside the quarter, the range check rejects it.
        If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) = False And Val(sprEntry_Sheet1.Cells(0, 5).Value) > 0 Then
            If cboUpdationMode.Text <> "Delete" Then
                MsgBox("Date of Deduction Not Given",MsgBoxStyle.Information,Nothing)
                sprEntry.Focus()
                sprEntry_Sheet1.SetActiveCell(1, 1)
                Exit Sub
            End If
        Else
            strPayFromDt = ""
            strPayToDt = ""
            ' Q1 to Q3 take the year from the first four characters of the FY label. Q4 (January
            ' to March) takes it from the last four, because that quarter falls in the later
            ' calendar year.
            Select Case cboQuarter.Text
                Case "Q1"
                    strPayFromDt = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strPayToDt = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q2"
                    strPayFromDt = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strPayToDt = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q3"
                    strPayFromDt = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                    strPayToDt = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)
                Case "Q4"
                    strPayFromDt = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
                    strPayToDt = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)
            End Select
            If IsDate(sprEntry_Sheet1.Cells(1, 1).Text) Then
                If CDate(sprEntry_Sheet1.Cells(1, 1).Text) < CDate(strPayFromDt) Or CDate(sprEntry_Sheet1.Cells(1, 1).Text) > CDate(strPayToDt) Then
                    MsgBox("Date of Deduction must be within the Quarter ",MsgBoxStyle.Information,Nothing)
                    sprEntry.Focus()
                    sprEntry_Sheet1.SetActiveCell(1, 1)
                    Exit Sub
                End If
            End If
        End If
        TblEntry = New DataTable
        ReDim strPANValue(3)
        CheckDatabaseConnection()
        CheckTDSNonSalaryTCSTransactionTable("")
        Dim CurRec As Long = 0
        ' Cell (0,7) carries the ID written by ShowTransaction. When it is blank or 0, no row
        ' matches and a new row is created below.
        CurRec = Val(sprEntry_Sheet1.Cells(0, 7).Value)
        ' The table is per tax year. Its name is quoted with square brackets on the non-MySQL path
        ' and with backticks on MySQL.
        If blnIsMySql = False Then
            tableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
        Else
            tableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        End If
        strSQL = "Select * From " & tableName & " Where ID =" & CurRec

        TblEntry = Connect.GetTable(strSQL)

        ' An existing row is edited in place and a missing one is created from the table's schema.
        ' The same rowMain serves both cases.
        If TblEntry.Rows.Count = 0 Then
            rowMain = TblEntry.NewRow
        Else
            rowMain = TblEntry.Rows(0)
        End If
        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowMain("Quarter") = cboQuarter.Text
        rowMain("ReturnType") = cboReturnType.Text
        rowMain("DeducteeName") = ReplaceSpecialCharacter(sprEntry_Sheet1.Cells(2, 1).Text)
        ' The PAN is read from cell (4,5), not from a PAN column of the grid's first pair. That is
        ' the cell ShowTransaction colours by PANFlag.
        rowMain("PAN") = sprEntry_Sheet1.Cells(4, 5).Text
        rowMain("PaymentDate") = sprEntry_Sheet1.Cells(0, 1).Text
        rowMain("DeductionDate") = sprEntry_Sheet1.Cells(1, 1).Text 'DeductionDate
        ' TDSSection and ReturnSecCode further down are both taken from cell (5,7).
        rowMain("TDSSection") = sprEntry_Sheet1.Cells(5, 7).Text 'TDS Section
        rowMain("Rate") = sprEntry_Sheet1.Cells(6, 1).Text 'Rate
        rowMain("ManualRate") = sprEntry_Sheet1.Cells(0, 3).Text 'Manual Rate
        rowMain("TDSYesNo") = sprEntry_Sheet1.Cells(4, 1).Text 'TDS deposit Yes/No
        rowMain("AmountPaid") = Val(sprEntry_Sheet1.Cells(5, 1).Value) 'Amount Paid
        rowMain("TDS") = Val(sprEntry_Sheet1.Cells(3, 3).Value) 'Tax Deducted
        rowMain("Surcharge") = Val(sprEntry_Sheet1.Cells(4, 3).Value) 'Surcharge
        rowMain("EduCess") = Val(sprEntry_Sheet1.Cells(5, 3).Value)  'Edu Cess
        rowMain("TotalTDS") = Val(sprEntry_Sheet1.Cells(0, 5).Value) 'Total TDS
        rowMain("AmtAfterTDS") = Val(sprEntry_Sheet1.Cells(1, 5).Value)    'Amount After TDS
        ' Only the first character of the reason text is stored. ShowTransaction turns it back
        ' into display text through GetReasonCode.
        rowMain("ReasonForDeduction") = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 3).Text, 1)  'Reason Code
        rowMain("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text   'Certificate No
        ' A blank challan status is saved as NotPrepared, so the column is never left empty by
        ' this method.
        If sprEntry_Sheet1.Cells(0, 9).Text = "" Then
            rowMain("ChallanStatus") = "NotPrepared"
        Else
            rowMain("ChallanStatus") = sprEntry_Sheet1.Cells(0, 9).Text
        End If
        ' When editing, the tagged challan ID is copied from column 19 of the active row of
        ' sprTransDetails. This relies on that active row being the record loaded into the entry
        ' grid. New rows start untagged at 0.
        If CurRec > 0 Then
            rowMain("TagedChallanID") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 19).Value)
        Else
            rowMain("TagedChallanID") = 0
        End If
        rowMain("DeducteeCode") = sprEntry_Sheet1.Cells(1, 7).Text 'Deductee Code
        rowMain("NatureOfPayment") = sprEntry_Sheet1.Cells(3, 1).Text  'Nature Of Payment
        rowMain("DeducteeStatus") = sprEntry_Sheet1.Cells(2, 5).Text 'Deductee Status
        rowMain("ResStatus") = sprEntry_Sheet1.Cells(3, 5).Text
        rowMain("IsPermanentEstIndia") = sprEntry_Sheet1.Cells(6, 5).Text
        ' Only revised returns record the updation mode and the previous-values columns (columns
        ' 23 to 29 of the active sprTransDetails row). For other return types, an existing row
        ' keeps whatever values it already had in those columns.
        If cboReturnType.Text = "Revised" Then
            rowMain("UpdationMode") = cboUpdationMode.Text
            rowMain("LastDeducteeRefNo") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 23).Text
            rowMain("LastPAN") = sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 24).Text
            rowMain("LastTDS") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 25).Value)
            rowMain("LastSurcharge") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 26).Value)
            rowMain("LastEduCess") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 27).Value)
            rowMain("LastTotalTDSDeducted") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 28).Value)
            rowMain("LastTotalTDSDeposited") = Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 29).Value)
        End If
        rowMain("DeducteeRecNo") = sprEntry_Sheet1.Cells(2, 7).Text
        rowMain("PANFlag") = sprEntry_Sheet1.Cells(3, 7).Text
        rowMain("Pancounter") = sprEntry_Sheet1.Cells(4, 7).Text
        rowMain("ReturnSecCode") = sprEntry_Sheet1.Cells(5, 7).Text
        ' When the branch filter is All, the row's own branch from cell (5,5) is kept. Otherwise
        ' the filtered branch is stamped on the row.
        If cboBranch.Text = "All" Then
            rowMain("Branch") = sprEntry_Sheet1.Cells(5, 5).Text
        Else
            rowMain("Branch") = cboBranch.Text
        End If

        rowMain("CentGovtPayYN") = sprEntry_Sheet1.Cells(2, 9).Text
        rowMain("CentGovtPayChallan") = sprEntry_Sheet1.Cells(3, 9).Text
        rowMain("CentGovtPayDate") = sprEntry_Sheet1.Cells(4, 9).Text
        rowMain("TaxOptOut115BAC") = sprEntry_Sheet1.Cells(6, 7).Text

        ' Only a newly created row is added. An edited existing row is already in TblEntry with
        ' its changes tracked, so UpdateDataSet updates it.
        If TblEntry.Rows.Count = 0 Then
            TblEntry.Rows.Add(rowMain)
        End If
        UpdateDataSet(strSQL, TblEntry)

        ' The grid is cleared only after the update call. An error jumps to the handler and skips
        ' this, leaving the entered values on screen.
        ClearTransaction()
Exit_Handler:
        Exit Sub
Err_Handler:
        MsgBox("Error at frm143_NonSalaryTCS : SaveTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
    ''' <summary>
    ''' Loads one transaction by ID into sprEntry using the same cell map SaveTransaction reads. If
    ''' no row has that ID, the grid is left unchanged.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        On Error GoTo Err_Handler
        Dim strSQL As String
        Dim strField As String
        Dim tableName As String
        Dim rdrOpen As System.Data.IDataReader = Nothing
        CheckDatabaseConnection()
        CheckTDSNonSalaryTCSTransactionTable("")
        ' The '' entries return unnamed empty columns. This method reads fields by name only, so
        ' they do not affect the values shown.
        strField = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection," & _
                    "Rate,ManualRate,'',AmountPaid,TDS," & _
                    "Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction," & _
                    "CertNo,ChallanStatus,DeducteeCode,NatureOfPayment,DeducteeStatus," & _
                    "ResStatus,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,'',Branch,''," & _
                    "IsPermanentEstIndia,TaxOptOut115BAC,TDSYesNo,CentGovtPayYN,CentGovtPayChallan,CentGovtPayDate"
        If blnIsMySql = False Then
            tableName = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
        Else
            tableName = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
        End If
        strSQL = "Select " & strField & "  From " & tableName & " Where ID =" & lnID
        ' The two branches are identical apart from the reader type: a SqlClient reader for the
        ' bracket-quoted table, a MySQL reader for the backtick-quoted one.
        If blnIsMySql = False Then
            Dim reader As SqlClient.SqlDataReader
            reader = GetReader(strSQL)
            ' rdrOpen keeps a reference to whichever reader is open, so the shared error handler
            ' can close it.
            rdrOpen = reader
            If reader.Read Then
                ' The updation mode is only shown for revised returns, matching SaveTransaction,
                ' which only saves it in that case.
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = reader("UpdationMode")
                End If
                ' Putting the record's ID in cell (0,7) makes the next SaveTransaction update this
                ' row instead of inserting a new one.
                sprEntry_Sheet1.Cells(0, 7).Text = reader("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = reader("DeducteeName").ToString
                sprEntry_Sheet1.Cells(4, 5).Text = reader("PAN").ToString
                sprEntry_Sheet1.Cells(0, 1).Text = reader("PaymentDate").ToString
                sprEntry_Sheet1.Cells(1, 1).Text = reader("DeductionDate").ToString
                sprEntry_Sheet1.Cells(6, 1).Text = reader("Rate").ToString
                sprEntry_Sheet1.Cells(0, 3).Text = reader("ManualRate").ToString
                sprEntry_Sheet1.Cells(4, 1).Text = reader("TDSYesNo").ToString
                ' The numeric cells receive the raw field values through Value. Text cells go
                ' through ToString, so a database null becomes an empty string.
                sprEntry_Sheet1.Cells(5, 1).Value = reader("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = reader("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = reader("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = reader("EduCess")
                sprEntry_Sheet1.Cells(0, 5).Value = reader("TotalTDS")
                sprEntry_Sheet1.Cells(1, 5).Value = reader("AmtAfterTDS")
                sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(reader("ReasonForDeduction"))
                sprEntry_Sheet1.Cells(2, 3).Text = reader("CertNo").ToString
                sprEntry_Sheet1.Cells(0, 9).Text = reader("ChallanStatus").ToString
                sprEntry_Sheet1.Cells(1, 7).Text = reader("DeducteeCode").ToString
                sprEntry_Sheet1.Cells(3, 1).Text = reader("NatureOfPayment").ToString
                sprEntry_Sheet1.Cells(2, 5).Text = reader("DeducteeStatus").ToString
                sprEntry_Sheet1.Cells(3, 5).Text = reader("ResStatus").ToString
                sprEntry_Sheet1.Cells(6, 5).Text = reader("IsPermanentEstIndia").ToString
                sprEntry_Sheet1.Cells(6, 7).Text = reader("TaxOptOut115BAC").ToString
                sprEntry_Sheet1.Cells(2, 7).Text = reader("DeducteeRecNo").ToString
                sprEntry_Sheet1.Cells(3, 7).Text = reader("PANFlag").ToString
                ' PANFlag N colours the PAN cell like the partial-match label, Y like the match
                ' label, and blank makes it transparent. Any other value leaves the cell's
                ' previous colour.
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = reader("Pancounter").ToString
                sprEntry_Sheet1.Cells(5, 7).Text = reader("TDSSection").ToString
                sprEntry_Sheet1.Cells(5, 5).Text = reader("Branch").ToString

                sprEntry_Sheet1.Cells(2, 9).Text = reader("CentGovtPayYN").ToString
                sprEntry_Sheet1.Cells(3, 9).Text = reader("CentGovtPayChallan").ToString
                sprEntry_Sheet1.Cells(4, 9).Text = reader("CentGovtPayDate").ToString


            End If
            ' The reader is closed on the normal path here and on the error path in the handler.
            reader.Close()

        Else
            Dim reader As MySqlDataReader
            reader = GetReaderMysql(strSQL)
            rdrOpen = reader
            ' Same mapping as the SqlClient branch above, applied to the MySQL reader.
            If reader.Read Then
                If cboReturnType.Text = "Revised" Then
                    cboUpdationMode.Text = reader("UpdationMode")
                End If
                sprEntry_Sheet1.Cells(0, 7).Text = reader("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = reader("DeducteeName").ToString
                sprEntry_Sheet1.Cells(4, 5).Text = reader("PAN").ToString
                sprEntry_Sheet1.Cells(0, 1).Text = reader("PaymentDate").ToString
                sprEntry_Sheet1.Cells(1, 1).Text = reader("DeductionDate").ToString
                sprEntry_Sheet1.Cells(6, 1).Text = reader("Rate").ToString
                sprEntry_Sheet1.Cells(0, 3).Text = reader("ManualRate").ToString
                sprEntry_Sheet1.Cells(4, 1).Text = reader("TDSYesNo").ToString
                sprEntry_Sheet1.Cells(5, 1).Value = reader("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = reader("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = reader("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = reader("EduCess")
                sprEntry_Sheet1.Cells(0, 5).Value = reader("TotalTDS")
                sprEntry_Sheet1.Cells(1, 5).Value = reader("AmtAfterTDS")
                sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(reader("ReasonForDeduction"))
                sprEntry_Sheet1.Cells(2, 3).Text = reader("CertNo").ToString
                sprEntry_Sheet1.Cells(0, 9).Text = reader("ChallanStatus").ToString
                sprEntry_Sheet1.Cells(1, 7).Text = reader("DeducteeCode").ToString
                sprEntry_Sheet1.Cells(3, 1).Text = reader("NatureOfPayment").ToString
                sprEntry_Sheet1.Cells(2, 5).Text = reader("DeducteeStatus").ToString
                sprEntry_Sheet1.Cells(3, 5).Text = reader("ResStatus").ToString
                sprEntry_Sheet1.Cells(6, 5).Text = reader("IsPermanentEstIndia").ToString
                sprEntry_Sheet1.Cells(6, 7).Text = reader("TaxOptOut115BAC").ToString
                sprEntry_Sheet1.Cells(2, 7).Text = reader("DeducteeRecNo").ToString
                sprEntry_Sheet1.Cells(3, 7).Text = reader("PANFlag").ToString
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = lblMatch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 7).Text = reader("Pancounter").ToString
                sprEntry_Sheet1.Cells(5, 7).Text = reader("TDSSection").ToString
                sprEntry_Sheet1.Cells(5, 5).Text = reader("Branch").ToString

                sprEntry_Sheet1.Cells(2, 9).Text = reader("CentGovtPayYN").ToString
                sprEntry_Sheet1.Cells(3, 9).Text = reader("CentGovtPayChallan").ToString
                sprEntry_Sheet1.Cells(4, 9).Text = reader("CentGovtPayDate").ToString


            End If
            reader.Close()
        End If
Exit_Handler:
        Exit Sub
Err_Handler:
        ' The reader may still be open when an error happens mid-read. It is closed before the
        ' message so the connection is not left holding an open reader.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        MsgBox("Error at frm143_NonSalaryTCS : ShowTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub
End Class
