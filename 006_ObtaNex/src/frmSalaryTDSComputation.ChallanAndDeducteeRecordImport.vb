' Two routines each turn one record, already split into a string array, into a new DataRow and
' append it to the DataTable the caller passes: one for challan records, one for deductee records.
' Each takes context from form controls (assessee number, quarter, return type, branch), reads
' values at fixed positions, converts amounts with Val (non-numeric or empty text gives 0) and
' rebuilds dates from eight-character fields. For a Revised return or when strTypeOfFile is
' "Consolidate", several later fields are read one position further on. Deductee rows take their
' challan link from lnFileChallanID as it stands at call time.
Imports MySql.Data.MySqlClient
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports System.Environment

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one challan row; any error before the Resume Next switch shows a message and exits
    ''' without adding the row.
    ''' </summary>
    Private Sub ReadChallanDetails(ByVal FVUFields() As String, ByRef dtChallan As DataTable)

        On Error GoTo PROC_ERR

        System.Windows.Forms.Application.DoEvents()

        Dim dtrNewChallanRow As DataRow
        dtrNewChallanRow = dtChallan.NewRow

        lblStatus.Text = "Importing Challan:" & (lnChallanRecordNo + 1).ToString

        dtrNewChallanRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrNewChallanRow("FY") = lblFY.Text
        dtrNewChallanRow("Quarter") = cboQuarter.Text
        dtrNewChallanRow("ReturnType") = cboReturnType.Text
        dtrNewChallanRow("FormType") = "24Q"

        dtrNewChallanRow("ChallanMatchStatus") = Trim(FVUFields(8))

        dtrNewChallanRow("UpdationMode") = ""

        dtrNewChallanRow("TDSSection") = ""

        dtrNewChallanRow("TDS") = Val(FVUFields(21))
        dtrNewChallanRow("Surcharge") = Val((FVUFields(22)))
        dtrNewChallanRow("EduCess") = Val(FVUFields(23))
        dtrNewChallanRow("Interest") = Val(FVUFields(24))
        dtrNewChallanRow("Other") = Val(FVUFields(25))

        dtrNewChallanRow("BSRCode") = FVUFields(15)

        ' Joins characters 1-2, 3-4 and the last four with slashes, so "ABCDEFGH" becomes
        ' "AB/CD/EFGH".
        dtrNewChallanRow("DateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        dtrNewChallanRow("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
        ' Keeps only the last five characters of field 11; Right returns the whole string if it is
        ' shorter.
        dtrNewChallanRow("ChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
        ' Only "Y" or "N" sets the mode; any other value leaves the column at its default.
        If FVUFields(36) = "Y" Then
            dtrNewChallanRow("ModeOfDeposite") = "Book Adjustment"
        ElseIf FVUFields(36) = "N" Then
            dtrNewChallanRow("ModeOfDeposite") = "Challan"
        End If
        dtrNewChallanRow("Interest2") = Val(FVUFields(33))
        dtrNewChallanRow("Other2") = Val(FVUFields(34))
        ' From here errors are skipped line by line, so a record too short for fields 37 to 40
        ' still gets added, with those columns left unset.
        On Error Resume Next
        dtrNewChallanRow("PendingBalance") = Val(FVUFields(37))
        ' Revised and consolidated records carry one extra field here, so Fees and MinorHead move
        ' from positions 38/39 to 39/40.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            dtrNewChallanRow("Fees") = Val(FVUFields(39))
            ' Only codes "200" and "400" fill MinorHead; other codes leave it unset.
            If FVUFields(40) = "200" Then
                dtrNewChallanRow("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields(40) = "400" Then
                dtrNewChallanRow("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If

        Else

            dtrNewChallanRow("Fees") = Val(FVUFields(38))

            If FVUFields(39) = "200" Then
                dtrNewChallanRow("MinorHead") = "200 - TDS payable by taxpayer"
            ElseIf FVUFields(39) = "400" Then
                dtrNewChallanRow("MinorHead") = "400 - TDS regular assessment (Raised by I. T, Dept.)"
            End If

        End If
        ' For a Revised return the imported values are also stored in the Last* columns as the
        ' starting point for later changes.
        If cboReturnType.Text = "Revised" Then

            dtrNewChallanRow("LastBSRCode") = FVUFields(15)
            dtrNewChallanRow("LastChallanNo") = Microsoft.VisualBasic.Right(FVUFields(11), 5)
            dtrNewChallanRow("LastTotalTaxDeposited") = Val(FVUFields(26))
            dtrNewChallanRow("LastDateOfDeposit") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)

        End If
        dtrNewChallanRow("TotalTaxDeposited") = Val(FVUFields(26))

        dtrNewChallanRow("MajorHead") = ""

        dtChallan.Rows.Add(dtrNewChallanRow)

PROC_EXIT:
        Exit Sub
PROC_ERR:
        MsgBox("Error at frmSalaryTDSComputation - ReadChallanDetails :" & ControlChars.NewLine & Err.Description, MsgBoxStyle.Information)
        Resume PROC_EXIT

    End Sub


    ''' <summary>
    ''' Builds one deductee row from a split record, using the same error handling as the challan
    ''' routine.
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)

        On Error GoTo PROC_ERR

        Dim lstrTDSSec As String

        System.Windows.Forms.Application.DoEvents()

        lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString

        Dim dtrNewTDSRow As DataRow
        dtrNewTDSRow = dtTDS.NewRow

        dtrNewTDSRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtrNewTDSRow("Quarter") = cboQuarter.Text
        dtrNewTDSRow("ReturnType") = cboReturnType.Text

        ' Trims the name and removes all double quotes.
        dtrNewTDSRow("EmployeeName") = FVUFields(12).Trim.Replace("""", "")
        dtrNewTDSRow("EmpRefNo") = FVUFields(6)


        dtrNewTDSRow("PAN") = FVUFields(9)
        dtrNewTDSRow("PANFlag") = FVUFields(30)
        dtrNewTDSRow("PaymentDate") = Microsoft.VisualBasic.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(22), 4)
        dtrNewTDSRow("DeductionDate") = Microsoft.VisualBasic.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(23), 4)
        ' The section sits at 33 instead of 32 for Revised or consolidated records, the same
        ' one-place shift as the challan fees.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            lstrTDSSec = FVUFields(33)
        Else
            lstrTDSSec = FVUFields(32)
        End If

        dtrNewTDSRow("TDSSection") = lstrTDSSec
        dtrNewTDSRow("AmountPaid") = Val(FVUFields(21))
        dtrNewTDSRow("TotalTaxDeducted") = Val(FVUFields(16))
        dtrNewTDSRow("TDS") = Val(FVUFields(13))
        dtrNewTDSRow("Surcharge") = Val(FVUFields(14))
        dtrNewTDSRow("EduCess") = Val(FVUFields(15))
        dtrNewTDSRow("TotalTDS") = Val(FVUFields(16))
        ' Net amount is amount paid minus total tax, e.g. 50000 paid with 5000 deducted gives
        ' 45000.
        dtrNewTDSRow("AmtAfterTDS") = Val(FVUFields(21)) - Val(FVUFields(16))
        dtrNewTDSRow("ReasonForDeduction") = FVUFields(29)
        dtrNewTDSRow("CertNo") = sprEntry_Sheet1.Cells(2, 3).Text
        ' This branch always assigns CertNo, so the row keeps the value from the record rather
        ' than the sheet cell.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            dtrNewTDSRow("CertNo") = FVUFields(34)
        Else
            dtrNewTDSRow("CertNo") = FVUFields(33)

        End If

        ' Links the deductee to the challan through lnFileChallanID, whatever value it holds when
        ' this runs.
        dtrNewTDSRow("TagedChallanID") = lnFileChallanID
            dtrNewTDSRow("DeducteeRecNo") = Val(FVUFields(4))
            dtrNewTDSRow("Pancounter") = Val(FVUFields(31))
            ' Marks surcharge as applicable only when the surcharge amount is greater than zero.
            If Val(Val(FVUFields(14))) > 0 Then
                dtrNewTDSRow("SurchargeApplicable") = 1
            Else
                dtrNewTDSRow("SurchargeApplicable") = 0
            End If
            dtrNewTDSRow("Branch") = cboBranch.Text

            ' Revised returns copy PAN and amounts into the Last* columns, as the challan routine
            ' does.
            If cboReturnType.Text = "Revised" Then
                dtrNewTDSRow("UpdationMode") = ""

                dtrNewTDSRow("LastPAN") = FVUFields(9)
                dtrNewTDSRow("LastPANRefNo") = FVUFields(11)
                dtrNewTDSRow("LastTotalTDSDeducted") = Val(FVUFields(16))
                dtrNewTDSRow("LastTotalTDSDeposited") = Val(FVUFields(18))
                dtrNewTDSRow("LastTDS") = Val(FVUFields(13))
                dtrNewTDSRow("LastSurcharge") = Val(FVUFields(14))
                dtrNewTDSRow("LastEduCess") = Val(FVUFields(15))

            End If
            dtrNewTDSRow("Sex") = ""
            dtrNewTDSRow("DOB") = ""

            dtTDS.Rows.Add(dtrNewTDSRow)

PROC_EXIT:
        Exit Sub
' On error the row is not added; the message names the routine and gives the error text.
PROC_ERR:
        MsgBox("Error at frmSalaryTDSComputation - ReadDeducteeDetails :" & ControlChars.NewLine & Err.Description, MsgBoxStyle.OkOnly)
        Resume PROC_EXIT

    End Sub

End Class
