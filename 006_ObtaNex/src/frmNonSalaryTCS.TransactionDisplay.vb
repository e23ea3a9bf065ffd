' Loads one non-salary TCS transaction row from a per-financial-year table into the entry
' spreadsheet, and resets that spreadsheet for a new entry. ShowTransaction builds the table name
' from lblFY and reads the row through a SQL Server or a MySQL reader, chosen by
' TaxPro_TDS.blnIsMySql. It writes each column into a fixed cell of sprEntry_Sheet1 and turns the
' reason letter into display text through GetReasonCode. ClearTransaction blanks the same cell
' grid, so a field moved in one method must be moved in the other. Option Strict Off lets reader
' values of type Object be assigned, passed and compared without casts.
Option Strict Off
Option Explicit On

Imports System.IO.StringReader
Imports System.Drawing.Color
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Drawing

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the entry sheet from the row whose ID equals lnID. Only the first row returned is
    ''' read, and if no row matches, every cell keeps whatever it showed before.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        Dim sSQL As String
        Dim sTableName As String
        Dim sFields As String
        Dim rdrOpen As System.Data.IDataReader = Nothing
        ' Any runtime error, including a failed implicit conversion of a column value, jumps to
        ' Err1. The caller never sees an exception.
        On Error GoTo Err1
        DataGateway.CheckDatabaseConnection()
        ' Both checks run before the query is built, so a failure in either one also lands in Err1
        ' and nothing is read.
        CheckTDSNonSalaryTCSTransactionTable("")
        ' Both reader branches use this one list, so every name here must match an Item lookup
        ' below, and the reverse.
        sFields = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,TDSSection," & _
                        "Rate,ManualRate,TotalValue,AmountPaid,TDS," & _
                        "Surcharge,EduCess,TotalTDS,AmtAfterTDS," & _
                        "ReasonForDeduction,CertNo,ChallanStatus,DeducteeCode,NatureOfPayment," & _
                        "DeducteeStatus,ResStatus,DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch" & _
                        ",SCRate,IsPermanentEstIndia,TaxOptOut115BAC"
        ' The table name carries the year text. For example, lblFY "2023-2024" gives
        ' [TDS_NonSalaryTCSTransaction_2023-2024] on SQL Server and a backtick-quoted name on
        ' MySQL. The quoting is needed because of the hyphen.
        If TaxPro_TDS.blnIsMySql = False Then
            sTableName = "[TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "]"
        Else
            sTableName = "`TDS_NonSalaryTCSTransaction_" & Me.lblFY.Text & "`"
        End If
        ' lnID is concatenated as plain digits, so 57 yields "... Where ID =57".
        sSQL = "Select " & sFields & "  From " & sTableName & " Where ID =" & lnID
        If TaxPro_TDS.blnIsMySql = False Then

            Dim rsTds As SqlClient.SqlDataReader
            rsTds = Connect.GetReader(sSQL)
            ' The reader is also held as an IDataReader so that Err1 can close it whichever branch
            ' was running.
            rdrOpen = rsTds
            ' Read is called once. A missing row skips every assignment and goes straight to
            ' Close.
            If rsTds.Read = True Then
                ' UpdationMode is copied into the combo only for revised returns. For other return
                ' types the combo is left alone.
                If Me.cboReturnType.Text = "Revised" Then
                    Me.cboUpdationMode.Text = rsTds.Item("UpdationMode")
                End If
                ' Cell (0,7) holds the record ID. ClearTransaction blanks it along with the other
                ' fields.
                Me.sprEntry_Sheet1.Cells(0, 7).Text = rsTds.Item("ID")
                Me.sprEntry_Sheet1.Cells(2, 1).Text = rsTds.Item("DeducteeName").ToString
                Me.sprEntry_Sheet1.Cells(4, 5).Text = rsTds.Item("PAN").ToString
                Me.sprEntry_Sheet1.Cells(0, 1).Text = rsTds.Item("PaymentDate").ToString
                Me.sprEntry_Sheet1.Cells(1, 1).Text = rsTds.Item("DeductionDate").ToString
                Me.sprEntry_Sheet1.Cells(6, 1).Text = rsTds.Item("Rate").ToString
                Me.sprEntry_Sheet1.Cells(0, 3).Text = rsTds.Item("ManualRate").ToString
                ' The amount cells take the raw column objects through Value instead of text via
                ' ToString, so the cells receive the values as returned by the reader.
                Me.sprEntry_Sheet1.Cells(4, 1).Value = rsTds.Item("TotalValue")
                Me.sprEntry_Sheet1.Cells(5, 1).Value = rsTds.Item("AmountPaid")
                Me.sprEntry_Sheet1.Cells(3, 3).Value = rsTds.Item("TDS")
                Me.sprEntry_Sheet1.Cells(4, 3).Value = rsTds.Item("Surcharge")
                Me.sprEntry_Sheet1.Cells(5, 3).Value = rsTds.Item("EduCess")
                Me.sprEntry_Sheet1.Cells(0, 5).Value = rsTds.Item("TotalTDS")
                Me.sprEntry_Sheet1.Cells(1, 5).Value = rsTds.Item("AmtAfterTDS")
                ' GetReasonCode takes a String, and the Object from the reader is converted
                ' implicitly under Option Strict Off.
                Me.sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(rsTds.Item("ReasonForDeduction"))
                Me.sprEntry_Sheet1.Cells(2, 3).Text = rsTds.Item("CertNo").ToString
                Me.sprEntry_Sheet1.Cells(0, 9).Text = rsTds.Item("ChallanStatus").ToString
                Me.sprEntry_Sheet1.Cells(1, 7).Text = rsTds.Item("DeducteeCode").ToString
                Me.sprEntry_Sheet1.Cells(3, 1).Text = rsTds.Item("NatureOfPayment").ToString
                Me.sprEntry_Sheet1.Cells(2, 5).Text = rsTds.Item("DeducteeStatus").ToString
                Me.sprEntry_Sheet1.Cells(3, 5).Text = rsTds.Item("ResStatus").ToString
                Me.sprEntry_Sheet1.Cells(6, 5).Text = rsTds.Item("IsPermanentEstIndia").ToString
                Me.sprEntry_Sheet1.Cells(6, 7).Text = rsTds.Item("TaxOptOut115BAC").ToString
                Me.sprEntry_Sheet1.Cells(2, 7).Text = rsTds.Item("DeducteeRecNo").ToString
                Me.sprEntry_Sheet1.Cells(3, 7).Text = rsTds.Item("PANFlag").ToString
                ' The PAN cell (4,5) is tinted from the PAN flag just stored in (3,7). Any flag
                ' other than "N", "Y" or empty leaves the previous background in place.
                If Me.sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Me.lblPartialMAtch.BackColor
                ElseIf Me.sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Me.lblMatch.BackColor
                ElseIf Me.sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                Me.sprEntry_Sheet1.Cells(4, 7).Text = rsTds.Item("Pancounter").ToString
                Me.sprEntry_Sheet1.Cells(5, 7).Text = rsTds.Item("TDSSection").ToString
                ' This is a late-bound comparison with 1. Any other value, such as 0, shows "No
                ' Surcharge".
                If rsTds.Item("SurchargeApplicable") = 1 Then
                    Me.sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    Me.sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If
                Me.sprEntry_Sheet1.Cells(5, 5).Text = rsTds.Item("Branch").ToString
                ' SCRate is stored as text even though it is assigned through Value.
                Me.sprEntry_Sheet1.Cells(1, 9).Value = rsTds.Item("SCRate").ToString
            End If
            ' This Close covers the normal path. Err1 covers a failure while the reader is open.
            rsTds.Close()
        Else
            ' The MySQL branch repeats the SQL Server assignments cell for cell, so any change to
            ' one must be made to the other.
            Dim rsTds As MySql.Data.MySqlClient.MySqlDataReader
            rsTds = Connect.GetReaderMysql(sSQL)
            rdrOpen = rsTds
            If rsTds.Read = True Then
                If Me.cboReturnType.Text = "Revised" Then
                    Me.cboUpdationMode.Text = rsTds.Item("UpdationMode")
                End If
                Me.sprEntry_Sheet1.Cells(0, 7).Text = rsTds.Item("ID")
                Me.sprEntry_Sheet1.Cells(2, 1).Text = rsTds.Item("DeducteeName").ToString
                Me.sprEntry_Sheet1.Cells(4, 5).Text = rsTds.Item("PAN").ToString
                Me.sprEntry_Sheet1.Cells(0, 1).Text = rsTds.Item("PaymentDate").ToString
                Me.sprEntry_Sheet1.Cells(1, 1).Text = rsTds.Item("DeductionDate").ToString
                Me.sprEntry_Sheet1.Cells(6, 1).Text = rsTds.Item("Rate").ToString
                Me.sprEntry_Sheet1.Cells(0, 3).Text = rsTds.Item("ManualRate").ToString
                Me.sprEntry_Sheet1.Cells(4, 1).Value = rsTds.Item("TotalValue")
                Me.sprEntry_Sheet1.Cells(5, 1).Value = rsTds.Item("AmountPaid")
                Me.sprEntry_Sheet1.Cells(3, 3).Value = rsTds.Item("TDS")
                Me.sprEntry_Sheet1.Cells(4, 3).Value = rsTds.Item("Surcharge")
                Me.sprEntry_Sheet1.Cells(5, 3).Value = rsTds.Item("EduCess")
                Me.sprEntry_Sheet1.Cells(0, 5).Value = rsTds.Item("TotalTDS")
                Me.sprEntry_Sheet1.Cells(1, 5).Value = rsTds.Item("AmtAfterTDS")
                Me.sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(rsTds.Item("ReasonForDeduction"))
                Me.sprEntry_Sheet1.Cells(2, 3).Text = rsTds.Item("CertNo").ToString
                Me.sprEntry_Sheet1.Cells(0, 9).Text = rsTds.Item("ChallanStatus").ToString
                Me.sprEntry_Sheet1.Cells(1, 7).Text = rsTds.Item("DeducteeCode").ToString
                Me.sprEntry_Sheet1.Cells(3, 1).Text = rsTds.Item("NatureOfPayment").ToString
                Me.sprEntry_Sheet1.Cells(2, 5).Text = rsTds.Item("DeducteeStatus").ToString
                Me.sprEntry_Sheet1.Cells(3, 5).Text = rsTds.Item("ResStatus").ToString
                Me.sprEntry_Sheet1.Cells(6, 5).Text = rsTds.Item("IsPermanentEstIndia").ToString
                Me.sprEntry_Sheet1.Cells(6, 7).Text = rsTds.Item("TaxOptOut115BAC").ToString
                Me.sprEntry_Sheet1.Cells(2, 7).Text = rsTds.Item("DeducteeRecNo").ToString
                Me.sprEntry_Sheet1.Cells(3, 7).Text = rsTds.Item("PANFlag").ToString
                If Me.sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Me.lblPartialMAtch.BackColor
                ElseIf Me.sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Me.lblMatch.BackColor
                ElseIf Me.sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                    Me.sprEntry_Sheet1.Cells(4, 5).BackColor = Color.Transparent
                End If
                Me.sprEntry_Sheet1.Cells(4, 7).Text = rsTds.Item("Pancounter").ToString
                Me.sprEntry_Sheet1.Cells(5, 7).Text = rsTds.Item("TDSSection").ToString
                If rsTds.Item("SurchargeApplicable") = 1 Then
                    Me.sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    Me.sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If
                Me.sprEntry_Sheet1.Cells(5, 5).Text = rsTds.Item("Branch").ToString
                Me.sprEntry_Sheet1.Cells(1, 9).Value = rsTds.Item("SCRate").ToString
            End If
            rsTds.Close()
        End If
Exit1:
        Exit Sub
Err1:
        ' The IsClosed test prevents a second Close when the error came after Close had already
        ' run, or before any reader was assigned.
        If rdrOpen IsNot Nothing AndAlso Not rdrOpen.IsClosed Then rdrOpen.Close()
        MsgBox("Error at frmNonSalaryTCS : ShowTransaction " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through Exit1.
        Resume Exit1
    End Sub

    ''' <summary>
    ''' Turns a one-letter reason code into the text shown in cell (1,3). Matching is exact, and any
    ''' unlisted value is returned unchanged.
    ''' </summary>
    Private Function GetReasonCode(ByVal strReason As String) As String
        Select Case strReason
            Case "A"
                GetReasonCode = "A - In case of lower collection as per section 206C (9)"
            Case "B"
                GetReasonCode = "B - Non collection as per section 206C (1A)"
            Case "C"
                GetReasonCode = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
            Case "D"
                ' This is a string comparison, which works here because the year labels share one
                ' fixed format. For example, "2022-2023" < "2023-2024" holds because '2' sorts
                ' before '3' at the fourth character, so that year gets the shorter wording.
                If Me.lblFY.Text < "2023-2024" Then
                    GetReasonCode = "D - if no collection is on account of the first proviso to sub-section (1G) of section 206C"
                Else
                    GetReasonCode = "D - if no collection is on account of the first proviso to sub-section (1G) of section 206C.Also this is applicable for collection code 206C-P."
                End If
            Case "E"
                GetReasonCode = "E - if no collection is on account of the fourth proviso to sub-section (1G) of section 206C"
            Case "F"
                GetReasonCode = "F - if no collection is on account clause (i) or clause (ii) of the fifth proviso to sub-section (1G) or in view of notification issued under the clause (ii)"
            Case "G"
                GetReasonCode = "G - if no collection is on account of the second proviso to sub-section (IH) of section 206C"
            Case "H"
                GetReasonCode = "H - if no collection is on account of sub-clause (A) or sub-clause (B) or sub-clause (C), or in view of notification issued under sub-clause (c), of clause (a) of the Explanation"
            Case Else
                ' An empty or unknown code passes through as is, so the cell shows the raw stored
                ' value.
                GetReasonCode = strReason
        End Select
    End Function

    ''' <summary>
    ''' Prepares the entry sheet for a new transaction by blanking the cells that ShowTransaction
    ''' fills.
    ''' </summary>
    Private Sub ClearTransaction()
        On Error GoTo Err1
        ' PopulateNatureOfPaymentist runs before the cells are blanked.
        PopulateNatureOfPaymentist(False)
        ' Payment and deduction dates are kept if present, so consecutive entries reuse the last
        ' dates. Only blank cells get today's date, for example "05/03/2024" in dd/MM/yyyy form.
        If Me.sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            Me.sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        If Me.sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            Me.sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        Me.sprEntry_Sheet1.Cells(2, 1).Text = ""
        Me.sprEntry_Sheet1.Cells(3, 1).Text = ""
        Me.sprEntry_Sheet1.Cells(4, 1).Text = ""
        Me.sprEntry_Sheet1.Cells(5, 1).Text = ""
        Me.sprEntry_Sheet1.Cells(6, 1).Text = ""
        Me.sprEntry_Sheet1.Cells(0, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(1, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(2, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(3, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(4, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(5, 3).Text = ""
        Me.sprEntry_Sheet1.Cells(0, 5).Text = ""
        Me.sprEntry_Sheet1.Cells(1, 5).Text = ""
        Me.sprEntry_Sheet1.Cells(2, 5).Text = ""
        Me.sprEntry_Sheet1.Cells(3, 5).Text = ""
        Me.sprEntry_Sheet1.Cells(4, 5).Text = ""
        Me.sprEntry_Sheet1.Cells(6, 5).Text = ""
        ' "All" is not a branch that can be stored, so the cell is left empty. Any specific branch
        ' is copied into the cell as the default.
        If Me.cboBranch.Text = "All" Then
            Me.sprEntry_Sheet1.Cells(5, 5).Text = ""
        Else
            Me.sprEntry_Sheet1.Cells(5, 5).Text = Me.cboBranch.Text
        End If
        Me.sprEntry_Sheet1.Cells(0, 7).Text = ""
        Me.sprEntry_Sheet1.Cells(1, 7).Text = ""
        Me.sprEntry_Sheet1.Cells(2, 7).Text = ""
        Me.sprEntry_Sheet1.Cells(3, 7).Text = ""
        Me.sprEntry_Sheet1.Cells(4, 7).Text = ""
        Me.sprEntry_Sheet1.Cells(5, 7).Text = ""
        ' Only Text is reset. Cell (2,9), the surcharge label in (4,2) and the PAN cell's
        ' background colour keep their last values.
        Me.sprEntry_Sheet1.Cells(0, 9).Text = ""
        Me.sprEntry_Sheet1.Cells(1, 9).Text = ""
        Me.sprEntry_Sheet1.Cells(3, 9).Text = ""
        Me.sprEntry_Sheet1.Cells(4, 9).Text = ""
        Me.sprEntry_Sheet1.Cells(5, 9).Text = ""
        Me.sprEntry_Sheet1.Cells(6, 7).Text = ""
Exit1:
        Exit Sub
Err1:
        ' Errors are reported in a message box and then swallowed, so the caller continues with
        ' whatever cells were already cleared.
        MsgBox("Error at frmNonSalaryTCS : ClearTransaction " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume Exit1
    End Sub

End Class
