' Loads one non-resident TDS transaction row into the entry sheet, and resets that sheet for a new
' entry. ShowTransaction takes the table name from the text of lblFY and the database kind from
' TaxPro_TDS.blnIsMySql. It reads the row by ID and writes each column into a fixed cell of
' sprEntry_Sheet1. ClearTransaction blanks the same cell grid. Both methods share that cell
' layout, so a field moved in one must be moved in the other. ShowTransaction also sets
' cboUpdationMode, the surcharge caption and the PAN cell colour, while ClearTransaction takes its
' branch default from cboBranch.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the sheet from the transaction whose ID is lnID. If no row matches, Read returns False
    ''' and the sheet keeps whatever it held before. The reader is closed in both cases.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)
        Dim sSQL As String
        Dim sHeader As String
        Dim sTable As String
        Dim mDatareader As SqlDataReader
        Dim mDatareadermysql As MySqlDataReader

        DataGateway.CheckDatabaseConnection()

        CheckNonResidentTDSTable("")

        ' Column list for the SELECT. Every name here is read by name below, so dropping a column
        ' from this list makes the matching Item lookup throw.
        sHeader = "ID,UpdationMode,DeducteeName,PAN,PaymentDate,DeductionDate,RateAsPer,Rate,ManualRate,AmountPaid,TDS," _
            + "Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,ChallanStatus,DeducteeCode," _
            + "NatureOfPayment,NatureOfRemittance,DeducteeStatus,ResStatus,AckNo15CA,GrossingUp,Country," _
            + "DeducteeRecNo,PANFlag,Pancounter,ReturnSecCode,SurchargeApplicable,Branch,SCRate,EmailID,ContactNo," _
            + "Address,TIN,AmtSec194N,AmtSec194NF20L,AmtSec194NF1Crore,AmtSec194N3Crore,AmtSec194NF20L3Crore,AmtSec194NFT3Crore,TaxOptOut115BAC"
        ' Each lblFY label has its own table, quoted in brackets for SQL Server and in backticks
        ' for MySQL. For example, lblFY.Text ABC gives [TDS_NonResidentTDSTransaction_ABC] or
        ' `TDS_NonResidentTDSTransaction_ABC`.
        If TaxPro_TDS.blnIsMySql = False Then
            sTable = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
        Else
            sTable = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
        End If
        ' With lnID 42 the query ends in Where ID =42. lnID is a Long, so it is written as a bare
        ' number with no quotes.
        sSQL = "Select " & sHeader & "  From " & sTable & " Where ID =" & lnID

        If TaxPro_TDS.blnIsMySql = False Then
            mDatareader = Connect.GetReader(sSQL)
            If mDatareader.Read Then
                ' UpdationMode is loaded only for revised returns. For any other return type the
                ' combo keeps its current text.
                If cboReturnType.Text = "Revised" Then cboUpdationMode.Text = mDatareader.Item("UpdationMode")

                ' Cell (0, 7) holds the row ID, so the sheet carries the key of the record it is
                ' showing.
                sprEntry_Sheet1.Cells(0, 7).Text = mDatareader.Item("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = mDatareader.Item("DeducteeName")
                sprEntry_Sheet1.Cells(3, 5).Text = mDatareader.Item("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = mDatareader.Item("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = mDatareader.Item("DeductionDate")
                sprEntry_Sheet1.Cells(6, 1).Text = mDatareader.Item("RateAsPer")
                sprEntry_Sheet1.Cells(4, 1).Text = mDatareader.Item("NatureOfRemittance")
                sprEntry_Sheet1.Cells(7, 1).Text = mDatareader.Item("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = mDatareader.Item("ManualRate")
                ' Amounts go through Value rather than Text, so these cells receive the stored
                ' numbers without first being turned into strings.
                sprEntry_Sheet1.Cells(5, 1).Value = mDatareader.Item("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = mDatareader.Item("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = mDatareader.Item("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = mDatareader.Item("EduCess")
                sprEntry_Sheet1.Cells(6, 3).Value = mDatareader.Item("TotalTDS")
                sprEntry_Sheet1.Cells(7, 3).Value = mDatareader.Item("AmtAfterTDS")

                sprEntry_Sheet1.Cells(0, 5).Text = mDatareader.Item("AckNo15CA")
                sprEntry_Sheet1.Cells(1, 5).Text = mDatareader.Item("GrossingUp")
                sprEntry_Sheet1.Cells(2, 5).Text = mDatareader.Item("Country")
                ' The table stores a one-letter reason code, and the cell shows that letter
                ' followed by its description, e.g. C becomes the full C text. A code not listed
                ' here, including an empty one, leaves the cell blank.
                Select Case mDatareader.Item("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A-In case of lower deduction or no deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B-In case of no deduction on account of declaration under section 197A"
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S-For software acquired under section 195 (Notification 21/2012)"
                    Case "N"
                        sprEntry_Sheet1.Cells(1, 3).Text = "N-Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N"
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O-No deduction is as per the provisions of sub-section (2A) of section 194LBA"
                    Case "M"
                        sprEntry_Sheet1.Cells(1, 3).Text = "M-No deduction or lower deduction is on account of notification issued under second proviso to section 194N"
                    Case "G"
                        sprEntry_Sheet1.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select

                sprEntry_Sheet1.Cells(2, 3).Text = mDatareader.Item("CertNo")

                sprEntry_Sheet1.Cells(0, 9).Text = mDatareader.Item("ChallanStatus")
                sprEntry_Sheet1.Cells(1, 7).Text = mDatareader.Item("DeducteeCode")
                sprEntry_Sheet1.Cells(3, 1).Text = mDatareader.Item("NatureOfPayment")
                sprEntry_Sheet1.Cells(5, 7).Text = mDatareader.Item("DeducteeStatus")
                sprEntry_Sheet1.Cells(6, 7).Text = mDatareader.Item("ResStatus")

                sprEntry_Sheet1.Cells(2, 7).Text = mDatareader.Item("DeducteeRecNo")
                sprEntry_Sheet1.Cells(3, 7).Text = mDatareader.Item("PANFlag")
                ' PANFlag drives the colour of the PAN cell. N takes the colour of
                ' lblPartialMAtch, Y takes that of lblMatch, and an empty flag clears it to
                ' transparent. Any other value leaves the colour set by the previously shown
                ' record.
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                Else
                    If sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                        sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor
                    Else
                        If sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                            sprEntry_Sheet1.Cells(3, 5).BackColor = Color.Transparent
                        End If
                    End If
                End If

                ' ToString turns a database null into an empty string, so these contact fields
                ' show blank when unset. The columns above are instead assigned as they come.
                sprEntry_Sheet1.Cells(4, 5).Text = mDatareader.Item("EmailID").ToString
                sprEntry_Sheet1.Cells(5, 5).Text = mDatareader.Item("ContactNo").ToString
                sprEntry_Sheet1.Cells(6, 5).Text = mDatareader.Item("Address").ToString
                sprEntry_Sheet1.Cells(7, 5).Text = mDatareader.Item("TIN").ToString
                sprEntry_Sheet1.Cells(4, 7).Text = mDatareader.Item("Pancounter")

                sprEntry_Sheet1.Cells(1, 9).Text = mDatareader.Item("ReturnSecCode")

                ' The AmtSec194N amounts and TaxOptOut115BAC fill rows 0 to 6 of column 11. They
                ' are also read through ToString, so a null shows as blank.
                sprEntry_Sheet1.Cells(0, 11).Text = mDatareader.Item("AmtSec194N").ToString
                sprEntry_Sheet1.Cells(1, 11).Text = mDatareader.Item("AmtSec194NF20L").ToString
                sprEntry_Sheet1.Cells(2, 11).Text = mDatareader.Item("AmtSec194NF1Crore").ToString
                sprEntry_Sheet1.Cells(3, 11).Text = mDatareader.Item("AmtSec194N3Crore").ToString
                sprEntry_Sheet1.Cells(4, 11).Text = mDatareader.Item("AmtSec194NF20L3Crore").ToString
                sprEntry_Sheet1.Cells(5, 11).Text = mDatareader.Item("AmtSec194NFT3Crore").ToString
                sprEntry_Sheet1.Cells(6, 11).Text = mDatareader.Item("TaxOptOut115BAC").ToString

                ' A null SCRate becomes 0 before Val, so the cell always receives a number. A
                ' stored value such as 12.5 passes through as 12.5.
                sprEntry_Sheet1.Cells(2, 9).Value = Val(IIf(IsDBNull(mDatareader.Item("SCRate")), 0, mDatareader.Item("SCRate")))

                ' A SurchargeApplicable of 1 captions the surcharge row Surcharge, and any other
                ' number gives No Surcharge. The leading spaces are part of the caption.
                If mDatareader.Item("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If

                sprEntry_Sheet1.Cells(7, 7).Text = mDatareader.Item("Branch")
            End If
            ' Closing here releases the reader whether or not a row was found.
            mDatareader.Close()
        Else
            ' The MySQL path repeats the SQL Server path cell for cell. A change to the cell
            ' layout, the reason texts or the PAN colouring has to be made in both branches.
            mDatareadermysql = Connect.GetReaderMysql(sSQL)
            If mDatareadermysql.Read Then
                If cboReturnType.Text = "Revised" Then cboUpdationMode.Text = mDatareadermysql.Item("UpdationMode")

                sprEntry_Sheet1.Cells(0, 7).Text = mDatareadermysql.Item("ID")
                sprEntry_Sheet1.Cells(2, 1).Text = mDatareadermysql.Item("DeducteeName")
                sprEntry_Sheet1.Cells(3, 5).Text = mDatareadermysql.Item("PAN")
                sprEntry_Sheet1.Cells(0, 1).Text = mDatareadermysql.Item("PaymentDate")
                sprEntry_Sheet1.Cells(1, 1).Text = mDatareadermysql.Item("DeductionDate")
                sprEntry_Sheet1.Cells(6, 1).Text = mDatareadermysql.Item("RateAsPer")
                sprEntry_Sheet1.Cells(4, 1).Text = mDatareadermysql.Item("NatureOfRemittance")
                sprEntry_Sheet1.Cells(7, 1).Text = mDatareadermysql.Item("Rate")
                sprEntry_Sheet1.Cells(0, 3).Text = mDatareadermysql.Item("ManualRate")
                sprEntry_Sheet1.Cells(5, 1).Value = mDatareadermysql.Item("AmountPaid")
                sprEntry_Sheet1.Cells(3, 3).Value = mDatareadermysql.Item("TDS")
                sprEntry_Sheet1.Cells(4, 3).Value = mDatareadermysql.Item("Surcharge")
                sprEntry_Sheet1.Cells(5, 3).Value = mDatareadermysql.Item("EduCess")
                sprEntry_Sheet1.Cells(6, 3).Value = mDatareadermysql.Item("TotalTDS")
                sprEntry_Sheet1.Cells(7, 3).Value = mDatareadermysql.Item("AmtAfterTDS")

                sprEntry_Sheet1.Cells(0, 5).Text = mDatareadermysql.Item("AckNo15CA")
                sprEntry_Sheet1.Cells(1, 5).Text = mDatareadermysql.Item("GrossingUp")
                sprEntry_Sheet1.Cells(2, 5).Text = mDatareadermysql.Item("Country")
                ' Same reason-code mapping as the SQL Server path. Keep the two lists identical so
                ' both databases show the same text.
                Select Case mDatareadermysql.Item("ReasonForDeduction")
                    Case "A"
                        sprEntry_Sheet1.Cells(1, 3).Text = "A-In case of lower deduction or no deduction on account of certificate under section 197"
                    Case "B"
                        sprEntry_Sheet1.Cells(1, 3).Text = "B-In case of no deduction on account of declaration under section 197A"
                    Case "C"
                        sprEntry_Sheet1.Cells(1, 3).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case "S"
                        sprEntry_Sheet1.Cells(1, 3).Text = "S-For software acquired under section 195 (Notification 21/2012)"
                    Case "N"
                        sprEntry_Sheet1.Cells(1, 3).Text = "N-Reason for non-deduction/lower deduction/higher deduction/threshold sec 194N"
                    Case "O"
                        sprEntry_Sheet1.Cells(1, 3).Text = "O-No deduction is as per the provisions of sub-section (2A) of section 194LBA"
                    Case "M"
                        sprEntry_Sheet1.Cells(1, 3).Text = "M-No deduction or lower deduction is on account of notification issued under second proviso to section 194N"
                    Case "G"
                        sprEntry_Sheet1.Cells(1, 3).Text = "G-No deduction is in view of clause (a) or clause (b) of sub-section (1D) of section 197A"
                    Case Else
                        sprEntry_Sheet1.Cells(1, 3).Text = ""
                End Select

                sprEntry_Sheet1.Cells(2, 3).Text = mDatareadermysql.Item("CertNo")

                sprEntry_Sheet1.Cells(0, 9).Text = mDatareadermysql.Item("ChallanStatus")
                sprEntry_Sheet1.Cells(1, 7).Text = mDatareadermysql.Item("DeducteeCode")
                sprEntry_Sheet1.Cells(3, 1).Text = mDatareadermysql.Item("NatureOfPayment")
                sprEntry_Sheet1.Cells(5, 7).Text = mDatareadermysql.Item("DeducteeStatus")
                sprEntry_Sheet1.Cells(6, 7).Text = mDatareadermysql.Item("ResStatus")

                sprEntry_Sheet1.Cells(2, 7).Text = mDatareadermysql.Item("DeducteeRecNo")
                sprEntry_Sheet1.Cells(3, 7).Text = mDatareadermysql.Item("PANFlag")
                If sprEntry_Sheet1.Cells(3, 7).Text = "N" Then
                    sprEntry_Sheet1.Cells(3, 5).BackColor = lblPartialMAtch.BackColor
                Else
                    If sprEntry_Sheet1.Cells(3, 7).Text = "Y" Then
                        sprEntry_Sheet1.Cells(3, 5).BackColor = lblMatch.BackColor
                    Else
                        If sprEntry_Sheet1.Cells(3, 7).Text = "" Then
                            sprEntry_Sheet1.Cells(3, 5).BackColor = Color.Transparent
                        End If
                    End If
                End If

                sprEntry_Sheet1.Cells(4, 5).Text = mDatareadermysql.Item("EmailID").ToString
                sprEntry_Sheet1.Cells(5, 5).Text = mDatareadermysql.Item("ContactNo").ToString
                sprEntry_Sheet1.Cells(6, 5).Text = mDatareadermysql.Item("Address").ToString
                sprEntry_Sheet1.Cells(7, 5).Text = mDatareadermysql.Item("TIN").ToString
                sprEntry_Sheet1.Cells(4, 7).Text = mDatareadermysql.Item("Pancounter")

                sprEntry_Sheet1.Cells(1, 9).Text = mDatareadermysql.Item("ReturnSecCode")

                sprEntry_Sheet1.Cells(0, 11).Text = mDatareadermysql.Item("AmtSec194N").ToString
                sprEntry_Sheet1.Cells(1, 11).Text = mDatareadermysql.Item("AmtSec194NF20L").ToString
                sprEntry_Sheet1.Cells(2, 11).Text = mDatareadermysql.Item("AmtSec194NF1Crore").ToString
                sprEntry_Sheet1.Cells(3, 11).Text = mDatareadermysql.Item("AmtSec194N3Crore").ToString
                sprEntry_Sheet1.Cells(4, 11).Text = mDatareadermysql.Item("AmtSec194NF20L3Crore").ToString
                sprEntry_Sheet1.Cells(5, 11).Text = mDatareadermysql.Item("AmtSec194NFT3Crore").ToString
                sprEntry_Sheet1.Cells(6, 11).Text = mDatareadermysql.Item("TaxOptOut115BAC").ToString

                sprEntry_Sheet1.Cells(2, 9).Value = Val(IIf(IsDBNull(mDatareadermysql.Item("SCRate")), 0, mDatareadermysql.Item("SCRate")))

                If mDatareadermysql.Item("SurchargeApplicable") = 1 Then
                    sprEntry_Sheet1.Cells(4, 2).Text = "   Surcharge"
                Else
                    sprEntry_Sheet1.Cells(4, 2).Text = "   No Surcharge"
                End If

                ' Branch is the last field written. A record always overwrites whatever
                ' ClearTransaction defaulted into cell (7, 7).
                sprEntry_Sheet1.Cells(7, 7).Text = mDatareadermysql.Item("Branch")
            End If
            mDatareadermysql.Close()
        End If
    End Sub
    ''' <summary>
    ''' Readies the sheet for a new entry. Cells(2, 9), Cells(4, 2) and
    ''' the PAN cell colour are not reset here, so they keep the last shown row's values.
    ''' </summary>
    Private Sub ClearTransaction()
        ' PopulateNatureOfPaymentist is called with False before any cell is touched.
        PopulateNatureOfPaymentist(False)

        ' Payment and deduction dates are kept when already filled, so successive entries reuse
        ' the previous dates. Only an empty date cell gets today's date, written as two-digit day,
        ' two-digit month and four-digit year, separated by slashes.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            sprEntry_Sheet1.Cells(0, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            sprEntry_Sheet1.Cells(1, 1).Text = Date.Today.ToString("dd/MM/yyyy")
        End If
        ' Rows 2 to 7 of column 1 and all eight rows of columns 3 and 5 are the fields
        ' ShowTransaction fills from the record. Each is set back to empty text.
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(4, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""
        sprEntry_Sheet1.Cells(6, 1).Text = ""
        sprEntry_Sheet1.Cells(7, 1).Text = ""

        sprEntry_Sheet1.Cells(0, 3).Text = ""
        sprEntry_Sheet1.Cells(1, 3).Text = ""
        sprEntry_Sheet1.Cells(2, 3).Text = ""
        sprEntry_Sheet1.Cells(3, 3).Text = ""
        sprEntry_Sheet1.Cells(4, 3).Text = ""
        sprEntry_Sheet1.Cells(5, 3).Text = ""
        sprEntry_Sheet1.Cells(6, 3).Text = ""
        sprEntry_Sheet1.Cells(7, 3).Text = ""

        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""
        sprEntry_Sheet1.Cells(4, 5).Text = ""
        sprEntry_Sheet1.Cells(5, 5).Text = ""
        sprEntry_Sheet1.Cells(6, 5).Text = ""
        sprEntry_Sheet1.Cells(7, 5).Text = ""

        ' A specific branch chosen in cboBranch becomes the default branch of the new entry. With
        ' All selected, the branch cell is left empty.
        If cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(7, 7).Text = ""
        Else
            sprEntry_Sheet1.Cells(7, 7).Text = cboBranch.Text
        End If
        sprEntry_Sheet1.Cells(5, 7).Text = ""
        sprEntry_Sheet1.Cells(6, 7).Text = ""
        ' Blanking cell (0, 7) removes the row ID that ShowTransaction placed there.
        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""

        ' Rows 0 and 1 of column 9 are the ChallanStatus and ReturnSecCode cells written by
        ' ShowTransaction.
        sprEntry_Sheet1.Cells(1, 9).Text = ""
        sprEntry_Sheet1.Cells(0, 9).Text = ""

        ' Rows 0 to 6 of column 11 are the AmtSec194N and TaxOptOut115BAC cells, cleared in the
        ' same order ShowTransaction fills them.
        sprEntry_Sheet1.Cells(0, 11).Text = ""
        sprEntry_Sheet1.Cells(1, 11).Text = ""
        sprEntry_Sheet1.Cells(2, 11).Text = ""
        sprEntry_Sheet1.Cells(3, 11).Text = ""
        sprEntry_Sheet1.Cells(4, 11).Text = ""
        sprEntry_Sheet1.Cells(5, 11).Text = ""
        sprEntry_Sheet1.Cells(6, 11).Text = ""
    End Sub
End Class
