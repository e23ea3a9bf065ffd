Imports System.Data.OleDb
Imports System.Windows.Forms.Application
Imports System.Text.Encoding
Imports RestSharp
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Linq

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

#Region "Read TDS Deductee Details Records"

    ''' <summary>
    ''' Builds one row for dtTDS from a split deductee line and adds it. An error before the first
    ''' On Error Resume Next shows a message and adds no row. After that point, failing steps are
    ''' skipped and the row is still added.
    ''' </summary>
    Private Sub ReadDeducteeDetails(ByVal FVUFields() As String, ByRef dtTDS As DataTable)
        'FVU-Version 3.3 Defination
        '0-RECORD IDENTIFIER
        '1-FORM NUMBER
        '2-SERIAL NUMBER OF STATEMENT
        '3-CHECK SUM
        '4-DEDUCTEE SERIAL NO
        '5-COOPERATIVE SOCIETY
        '6-NAME OF COOPERATIVE SOCIETY
        '7-DEDUCTEE CODE
        '8-STATUS CODE
        '9-PAN
        '10-LIABLE TO PAY EXCESS TAX U/S 206CCA
        '11-DEDUCTEE REFERENCE NO
        '12-NAME OF DEDUCTEE
        '13-TDS
        '14-TDS SURCHARGE
        '15-TDS EDUCATION CESS
        '16-TOTAL TDS DEDUCTED
        '17-TOTAL TDS DEPOSITED
        '18-REASON OR DEDUCTION UNDER SEC 40(A)-2B
        '19-CONTRACTOR CODE
        '20-NOTE SERIAL NO
        '21-CONCESSIONAL CODE INDICATOR
        '22-AMOUNT OF TAX DEPOSITED AND OTHERS
        '23-DEDUCTEE IND
        '24-DATE OF PAYMENT DEDUCTION/CREDIT
        '25-DATE OF DEDUCTION
        '26-TOTAL AMOUNT OF TDS DEPOSITED
        '27-ASSESSMENT YEAR
        '28-VOUCHER NO
        '29-DATE OF VOUCHER MAKING DAY
        '30-MONTH OF VOUCHER MAKING
        '31-YEAR OF VOUCHER MAKING
        '32-REASON FOR DEDUCTION OF DIFFERENT TAX
        '33-SECTION
        '34-NATURE OF PAYMENT
        '35-RATE AT WHICH TAX DEDUCTED OR COLLECTED
        '36-BOOK ENTRY
        '37-REASON FOR NON DEDUCTION/LOWER DEDUCTION UNDER SECTION 201(IA) PROVISO OR 206C(1) PROVISO
        '38-AMOUNT AT WHICH DEDUCTION OR COLLECTION MADE
        '39-AMOUNT WHICH IS ADDED IN COLUMN 38
        '40-NET AMOUNT OF DEDUCTION AND COLLECTION
        '41-DATE ON WHICH CHALLAN FOR DEPOSITING AMOUNT COLLECTED OR DEDUCTED
        '42-AMOUNT IN FIGURES DEPOSITED AS PER CHALLAN FOR AMOUNT COLLECTED OR DEDUCTED
        '43-AMOUNT OF TAX
        '44-SURCHARGE
        '45-EDUCATION CESS
        '46-TOTAL
        '47-CHEQUE/DD NO
        '48-BSR CODE OF BANK BRANCH
        '49-TRANSFER VOUCHER NO
        '50-DATE ON WHICH CHALLAN WAS PRESENTED
        '51-AMOUNT DEPOSITED WITHOUT GIVING IT THROUGH CHALLAN
        '52-DATE ON WHICH TDS REMITTED HONDC BANK BRANCH
        '53-FILLER

        'UPGRADATION VER RELEASE 6.6

        On Error GoTo error_handler

        ' Lets the form repaint so the status label updates between records. The label shows the
        ' counter plus one; the counter is not incremented here.
        System.Windows.Forms.Application.DoEvents()
        Me.lblStatus.Text = "Importing TDS Record :" & (lnDeducteeDetailRecordNo + 1).ToString

        'AssesseeNo,Quarter,ReturnType,DeducteeName,PAN,ResStatus,PaymentDate,IsPermanentEstIndia,PANFlag,PANCounter,
        'DeductionDate,DeducteeStatus,TDSSection,NarurationWithISIN,NatureOfPayment,ReturnSecCode,Rate,ManualRate,
        'TotalValue,AmountPaid,TDS,Surcharge,EduCess,TotalTDS,AmtAfterTDS,ReasonForDeduction,CertNo,DeductionCertNo,
        'ChallanStatus,TagedChallanID,DeducteeCode,LastDeducteeRefNo,LastPAN,LastTDS,LastSurcharge,LastEduCess,
        'LastTotalTDSDeducted,LastTotalTDSDeposited,DeducteeRecNo,Branch)


        Dim drNewRow As DataRow = dtTDS.NewRow

        ' Val gives 0 when the label text is not numeric.
        drNewRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drNewRow("Quarter") = cboQuarter.Text
        drNewRow("ReturnType") = cboReturnType.Text
        ' Double quotes are removed so a quoted name is stored without them.
        drNewRow("DeducteeName") = FVUFields(12).Trim.Replace("""", "")
        drNewRow("PAN") = FVUFields(9)
        ' Turns an eight-character ddmmyyyy field into dd/mm/yyyy. An empty field gives "//".
        drNewRow("PaymentDate") = Strings.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Strings.Right(FVUFields(22), 4)
        drNewRow("DeductionDate") = Strings.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Strings.Right(FVUFields(23), 4)


        'Page:625 Refer Guidelines

        Dim strReasonForDed As String

        ' Revised and consolidated files carry one more field before the collection code, so every
        ' later index shifts up by one. The same shift decides the fields used for the certificate
        ' and payment details further down.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            strReasonForDed = FVUFields(33)
        Else
            strReasonForDed = FVUFields(32)
        End If
        ' Accepts the single letter or the same letter with a 6C prefix, and ReturnSecCode keeps
        ' whichever form was read. Codes O to T leave TDSSection blank. Any other code leaves
        ' TDSSection and NatureOfPayment unset.
        Select Case strReasonForDed
            Case "A", "6CA"
                drNewRow("TDSSection") = "6CA"
                drNewRow("NatureOfPayment") = "Alcoholic licquor for human consumption"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "B", "6CB"
                drNewRow("TDSSection") = "6CB"
                drNewRow("NatureOfPayment") = "Timber obtained under a forest lease"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "C", "6CC"
                drNewRow("TDSSection") = "6CC"
                drNewRow("NatureOfPayment") = "Timber obtained by any mode other than under a forest lease"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "D", "6CD"
                drNewRow("TDSSection") = "6CD"
                drNewRow("NatureOfPayment") = "Any other forest produce (not being timber or tendu leaves)"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "E", "6CE"
                drNewRow("TDSSection") = "6CE"
                drNewRow("NatureOfPayment") = "Scrap"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "F", "6CF"
                drNewRow("TDSSection") = "6CF"
                drNewRow("NatureOfPayment") = "Parking lot"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "G", "6CG"
                drNewRow("TDSSection") = "6CG"
                drNewRow("NatureOfPayment") = "Toll Plaza"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "H", "6CH"
                drNewRow("TDSSection") = "6CH"
                drNewRow("NatureOfPayment") = "Mining and Quarrying"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "I", "6CI"
                drNewRow("TDSSection") = "6CI"
                drNewRow("NatureOfPayment") = "Tendu leaves"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "J", "6CJ"
                drNewRow("TDSSection") = "6CJ"
                drNewRow("NatureOfPayment") = "Collection at source from on sale of certain Minerals"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "K", "6CK"
                drNewRow("TDSSection") = "6CK"
                drNewRow("NatureOfPayment") = "Collection at source on cash case of Bullion and Jewellary"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "L", "6CL"
                drNewRow("TDSSection") = "6CL"
                drNewRow("NatureOfPayment") = "Collection at source on on sale of Motor vehicle"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "M", "6CM"
                drNewRow("TDSSection") = "6CM"
                drNewRow("NatureOfPayment") = "Collection at source on sale in cash of any goods (other than bullion/jewellery)"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "N", "6CN"
                drNewRow("TDSSection") = "6CN"
                drNewRow("NatureOfPayment") = "Collection at source on providing of any services (other than Ch-XVII-B)"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "O", "6CO"
                drNewRow("TDSSection") = ""
                drNewRow("NatureOfPayment") = "Collection at source for purchase of overseas tour program package"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "P", "6CP"
                drNewRow("TDSSection") = ""
                drNewRow("NatureOfPayment") = "Collection at source on remittance under LRS from educational loan taken from financial institution mentioned in section 80E"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "Q", "6CQ"
                drNewRow("TDSSection") = ""
                drNewRow("NatureOfPayment") = "Collection at source on remittance under LRS except for the purposes of education or medical treatment"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "R", "6CR"
                drNewRow("TDSSection") = ""
                drNewRow("NatureOfPayment") = "TCS on sale of Goods"
                drNewRow("ReturnSecCode") = strReasonForDed
            Case "T", "6CT"
                drNewRow("TDSSection") = ""
                drNewRow("NatureOfPayment") = "Collection at source on remittance under LRS is for the purposes of education or medical treatment and not covered under Code P"
                drNewRow("ReturnSecCode") = strReasonForDed
        End Select

        drNewRow("Rate") = ""
        ' Rate is left blank, and the rate from the line goes to ManualRate.
        drNewRow("ManualRate") = Val(FVUFields(25))
        drNewRow("TotalValue") = Val(FVUFields(20))
        drNewRow("AmountPaid") = Val(FVUFields(21))
        drNewRow("TDS") = Val(FVUFields(13))
        drNewRow("Surcharge") = Val(FVUFields(14))
        drNewRow("EduCess") = Val(FVUFields(15))
        drNewRow("TotalTDS") = Val(FVUFields(16))
        ' Amount paid minus total tax collected, for example 100000 - 1000 = 99000.
        drNewRow("AmtAfterTDS") = Val(FVUFields(21)) - Val(FVUFields(16))
        drNewRow("ReasonForDeduction") = FVUFields(29)
        ' Sets a first value from the grid cell at row 2, column 3. The certificate field from the
        ' line overwrites it later. If that later step fails under Resume Next, this value stays.
        drNewRow("CertNo") = Me.sprEntry_Sheet1.Cells.Item(2, 3).Text
        ' Every imported row is marked as paid and tagged to the challan currently being read.
        drNewRow("ChallanStatus") = "Paid"
        drNewRow("TagedChallanID") = lnFileChallanID
        drNewRow("DeducteeCode") = FVUFields(7)

        ' These placeholder values and an empty PAN give no holder type, so the status is left
        ' blank.
        If FVUFields(9) = "PANAPPLIED" Or FVUFields(9) = "PANINVALID" Or FVUFields(9) = "PANNOTAVBL" Or FVUFields(9) = "" Then
            drNewRow("DeducteeStatus") = ""
        Else
            'Mapping of Deductee Status
            '"A"-"AOP"
            '"B"-"BOI"
            '"C"-"Company"
            '"F"-"Firm"
            '"G"-"Government"
            '"H"-"HUF"
            '"I"-"Statutory Body"
            '"J"-"AJP"
            '"L"-"Local Authority"
            '"P"-"Individual"
            '"T"-"AOP(Trusts)"
            Select Case Mid(FVUFields(9), 4, 1)
                ' The holder type is taken from the fourth character of the PAN.
                Case "A"
                    drNewRow("DeducteeStatus") = "AOP"
                Case "B"
                    drNewRow("DeducteeStatus") = "BOI"
                Case "C"
                    drNewRow("DeducteeStatus") = "Private Company"
                Case "F"
                    drNewRow("DeducteeStatus") = "Firm"
                Case "G"
                    ' A Government-type PAN gets a blank status, the same as an unknown letter.
                    drNewRow("DeducteeStatus") = ""
                Case "H"
                    drNewRow("DeducteeStatus") = "HUF"
                Case "L"
                    drNewRow("DeducteeStatus") = "Local Authority"
                Case "J"
                    drNewRow("DeducteeStatus") = "Artificial Juridical Person"
                Case "P"
                    drNewRow("DeducteeStatus") = "Individual"
                Case "T"
                    drNewRow("DeducteeStatus") = "AOP (Trusts)"
                Case Else
                    drNewRow("DeducteeStatus") = ""
            End Select
        End If


        'Resident Status and Is Permanent Establishment in India (Yes/No)
        If FVUFields(9).Trim = "PANAPPLIED" Or FVUFields(9).Trim = "PANINVALID" Or FVUFields(9).Trim = "PANNOTAVBL" Then
            If FVUFields(30) = "Y" Then
                ' From here on, a missing field skips only its own assignment instead of jumping
                ' to error_handler.
                On Error Resume Next
                'Non-Resident
                If FVUFields(30) = "Y" Then
                    drNewRow("ResStatus") = "Non-Resident"
                Else
                    drNewRow("ResStatus") = "Resident"
                End If

                drNewRow("IsPermanentEstIndia") = Val(FVUFields(31))
                drNewRow("PANFlag") = FVUFields(40) 'PAN Available(Flag)
                drNewRow("PANCounter") = Val(FVUFields(41)) 'PAN Available(Counter)
            Else
                If FVUFields(30) = "N" And Val(FVUFields(31)) > 0 Then
                    On Error Resume Next
                    'For error record
                    drNewRow("PANFlag") = FVUFields(30) 'PAN Available(Flag)
                    drNewRow("PANCounter") = Val(FVUFields(31)) 'PAN Available(Counter)
                    drNewRow("ResStatus") = "Resident"
                    drNewRow("IsPermanentEstIndia") = ""
                ElseIf FVUFields(30) = "" And FVUFields(31) = "" Then
                    ' Both fields blank marks a record accepted by TRACES. The PAN flag and
                    ' counter are then read from fields 40 and 41 instead.
                    On Error Resume Next
                    'For TRACES Accepted Record
                    drNewRow("ResStatus") = "Resident"
                    drNewRow("IsPermanentEstIndia") = Val(FVUFields(31))
                    drNewRow("PANFlag") = FVUFields(40) 'PAN Available(Flag)
                    drNewRow("PANCounter") = Val(FVUFields(41)) 'PAN Available(Counter)
                End If

            End If
        Else
            'Non-Resident
            If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
                If FVUFields(30) = "" And FVUFields(31) = "" Then
                    On Error Resume Next
                    'For TRACES Accepted Record
                    drNewRow("ResStatus") = "Resident"
                    drNewRow("IsPermanentEstIndia") = Val(FVUFields(31))
                    drNewRow("PANFlag") = FVUFields(40) 'PAN Available(Flag)
                    drNewRow("PANCounter") = Val(FVUFields(41)) 'PAN Available(Counter)
                Else
                    ' Otherwise fields 30 and 31 hold the PAN flag and counter, not the residency
                    ' data.
                    On Error Resume Next
                    'For pan not available in challan and TRACES rectified record
                    drNewRow("PANFlag") = FVUFields(30) 'PAN Available(Flag)
                    drNewRow("PANCounter") = Val(FVUFields(31)) 'PAN Available(Counter)
                    drNewRow("ResStatus") = "Resident"
                    drNewRow("IsPermanentEstIndia") = ""
                End If

            Else
                ' A regular statement is always treated as resident, with no
                ' permanent-establishment value.
                On Error Resume Next
                'Regular Statement
                drNewRow("ResStatus") = "Resident"
                drNewRow("IsPermanentEstIndia") = ""
            End If
        End If

        'NSDL Changes on 07-05-2020
        On Error Resume Next
        ' In every branch Resume Next is now in force, so a short line does not stop the import.
        ' The field it lacks is left unset and the row is still added.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            drNewRow("CertNo") = FVUFields(34)
            drNewRow("CentGovtPayYN") = FVUFields(35)
            drNewRow("CentGovtPayChallan") = FVUFields(36) 'Tax Deposit Challan Number
            ' The date is built only when present, so an empty field leaves the column unset
            ' instead of writing "//".
            If FVUFields(37) <> "" Then
                drNewRow("CentGovtPayDate") = Strings.Left(FVUFields(37), 2) & "/" & Mid(FVUFields(37), 3, 2) & "/" & Strings.Right(FVUFields(37), 4)
            End If
            drNewRow("UpdationMode") = ""
            drNewRow("LastDeducteeRefNo") = FVUFields(11)
            drNewRow("LastPAN") = FVUFields(9)
            drNewRow("LastTDS") = Val(FVUFields(13))
            drNewRow("LastSurcharge") = Val(FVUFields(14))
            drNewRow("LastEduCess") = Val(FVUFields(15))
            drNewRow("LastTotalTDSDeducted") = Val(FVUFields(16))
            ' The last-deposited amount comes from field 18, while the total deducted comes from
            ' field 16.
            drNewRow("LastTotalTDSDeposited") = Val(FVUFields(18))
        Else
            drNewRow("CertNo") = FVUFields(33)
            drNewRow("CentGovtPayYN") = FVUFields(34)
            drNewRow("CentGovtPayChallan") = FVUFields(35) 'Tax Deposit Challan Number
            If FVUFields(36) <> "" Then
                drNewRow("CentGovtPayDate") = Strings.Left(FVUFields(36), 2) & "/" & Mid(FVUFields(36), 3, 2) & "/" & Strings.Right(FVUFields(36), 4)
            End If
        End If

        drNewRow("DeducteeRecNo") = Val(FVUFields(4))

        ' The surcharge rate is stored as a fraction of the tax, rounded to 4 places. For example,
        ' 150 / 1000 = 0.15.
        If Val(Val(FVUFields(14))) > 0 Then
            drNewRow("SurchargeApplicable") = 1
            drNewRow("SCRate") = Math.Round(Val(FVUFields(14)) / Val(FVUFields(13)), 4)
        Else
            drNewRow("SurchargeApplicable") = 0
            drNewRow("SCRate") = 0
        End If
        drNewRow("Branch") = cboBranch.Text
        ' The row is added even if earlier steps under Resume Next failed, so some columns may
        ' stay unset.
        dtTDS.Rows.Add(drNewRow)

exit_line:
        Exit Sub

' Only errors raised before the first On Error Resume Next reach here. The row is then dropped,
' and the caller gets no error back.
error_handler:
        MsgBox("Error at frmNonSalaryTCS - ReadDeducteeDetails :" & vbNewLine & Err.Description)
        Resume exit_line

    End Sub

#End Region

End Class
