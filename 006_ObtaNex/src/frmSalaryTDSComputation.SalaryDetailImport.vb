' Fills the pending salary row for one SD record of a 24Q file, and applies the S16 and Chapter
' VI-A records that follow it to that same row. The import loop creates the row, passes it here by
' reference and adds it to the annual table only when the next SD record starts or the file ends.
' The layout of FY 2018-2019 onward reads fields at different positions for text files and for
' consolidated or revised ones. Chapter VI-A records for those years are also written straight to
' a per-year detail table.
Partial Public Class frmSalaryTDSComputation
    Inherits Form

    Private Sub ReadSalaryDetails201819(ByVal FVUFields() As String, ByRef drSal As DataRow)
        ' Lets the form repaint, so the status label below is shown during long imports.
        Application.DoEvents()

        ' The caller has already incremented the counter, so the first record is 0 and is shown as
        ' 1.
        lblStatus.Text = "Please Wait Salary Record :" & (lnSalDetailRecordNo + 1)
        ' Val gives 0 if the label is not numeric.
        drSal.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drSal.Item("ReturnType") = cboReturnType.Text
        ' This 1-based number becomes the SalaryID of every Chapter VI-A row inserted for this
        ' employee, which links those rows to this salary row.
        drSal.Item("SalDetRecNo") = lnSalDetailRecordNo + 1

        drSal.Item("PAN") = Trim(FVUFields(6))
        drSal.Item("EmployeeName") = Trim(FVUFields(8))
        drSal.Item("Designation") = ""
        drSal.Item("Category") = Trim(FVUFields(9))
        ' Dates arrive as ddmmyyyy and are stored as dd/mm/yyyy, e.g. "01042018" becomes
        ' "01/04/2018".
        drSal.Item("PeriodFrom") = Strings.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & Strings.Right(FVUFields(10), 4)
        drSal.Item("PeriodTo") = Strings.Left(FVUFields(11), 2) & "/" & Mid(FVUFields(11), 3, 2) & "/" & Strings.Right(FVUFields(11), 4)

        ' Consolidated files and revised returns carry one more field before position 33, so most
        ' fields from there on sit one place later than in a text file, e.g. the current
        ' employer's taxable amount is field 34 here and field 33 in the other branch.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            ' From here on, any assignment that raises an error, such as an index beyond the end
            ' of the array, is skipped and the next line runs, so a short record leaves later
            ' columns unset.
            On Error Resume Next
            drSal.Item("SalaryAndAllow") = Val(FVUFields(67))
            drSal.Item("Perquisites") = Val(FVUFields(68))
            drSal.Item("ProfitInLieu") = Val(FVUFields(69))
            drSal.Item("CurrEmplrTaxableAmt") = Val(FVUFields(34))
            drSal.Item("PrevEmplrTaxableAmt") = Val(FVUFields(35))
            drSal.Item("TotalSalary") = Val(FVUFields(12))
            drSal.Item("TravelConcession10Of5") = Val(FVUFields(70))
            drSal.Item("Gratuity10of10") = Val(FVUFields(71))
            drSal.Item("CommutedPension10of10A") = Val(FVUFields(72))
            drSal.Item("LeaveEncashment10Of10AA") = Val(FVUFields(73))
            drSal.Item("HRA10of13A") = Val(FVUFields(74))
            drSal.Item("WhetherHRAClaim") = FVUFields(39)
            drSal.Item("PANOfLandlord1") = FVUFields(40)
            drSal.Item("NameOfLandlord1") = FVUFields(41)
            drSal.Item("PANOfLandlord2") = FVUFields(42)
            drSal.Item("NameOfLandlord2") = FVUFields(43)
            drSal.Item("PANOfLandlord3") = FVUFields(44)
            drSal.Item("NameOfLandlord3") = FVUFields(45)
            drSal.Item("PANOfLandlord4") = FVUFields(46)
            drSal.Item("NameOfLandlord4") = FVUFields(47)
            drSal.Item("OtherSection10Exempt") = Val(FVUFields(75))
            drSal.Item("Allow10") = Val(FVUFields(76))
            drSal.Item("OtherSplAllow10of14") = Val(FVUFields(79))
            drSal.Item("TotalSalaryIncome") = Val(FVUFields(16))
            drSal.Item("HPIncome") = Val(FVUFields(17))
            drSal.Item("WhetherInterestPaidToLender") = FVUFields(49)
            drSal.Item("PANOfLender1") = FVUFields(51)
            drSal.Item("NameOfLender1") = FVUFields(52)
            drSal.Item("PANOfLender2") = FVUFields(53)
            drSal.Item("NameOfLender2") = FVUFields(54)
            drSal.Item("PANOfLender3") = FVUFields(55)
            drSal.Item("NameOfLender3") = FVUFields(56)
            drSal.Item("PANOfLender4") = FVUFields(57)
            drSal.Item("NameOfLender4") = FVUFields(58)
            drSal.Item("OtherIncome") = Val(FVUFields(77))
            drSal.Item("GrossTotalIncome") = Val(FVUFields(18))
            ' The gross total income is also kept as LastGrossTotalIncome, which only this branch
            ' sets.
            drSal.Item("LastGrossTotalIncome") = Val(FVUFields(18))
            drSal.Item("Ded80CCE") = Val(FVUFields(30))
            ' Other Chapter VI-A deductions are the total minus the 80CCE part, e.g. 200000 -
            ' 150000 = 50000.
            drSal.Item("OtherDedChapVIA") = Val(FVUFields(21)) - Val(FVUFields(30))
            drSal.Item("TotalChapVIADeduction") = Val(FVUFields(21))
            drSal.Item("TotalTaxableIncome") = Val(FVUFields(22))
            drSal.Item("TaxOnIncome") = Val(FVUFields(23))
            drSal.Item("Rebate87A") = Val(FVUFields(78))
            drSal.Item("Surcharge") = Val(FVUFields(24))
            drSal.Item("EduCess") = Val(FVUFields(25))
            drSal.Item("Relief89") = Val(FVUFields(26))
            drSal.Item("TotalTaxPayable") = Val(FVUFields(27))
            drSal.Item("TDSCurrEmployer") = Val(FVUFields(36))
            drSal.Item("TDSPrevEmployer") = Val(FVUFields(37))
            drSal.Item("TotalTDS") = Val(FVUFields(28))
            drSal.Item("ExcessShortfall") = Val(FVUFields(29))

            ' Any value other than "Y" or "N" leaves WhetherHigherRate unchanged.
            If FVUFields(38) = "Y" Then
                drSal.Item("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(38) = "N" Then
                drSal.Item("WhetherHigherRate") = "No"
            End If
            drSal.Item("WhetherContributionsPaidByTrusteesSuperannuationFund") = FVUFields(59)
            drSal.Item("NameOfSuperannuationFund") = FVUFields(60)
            drSal.Item("DateFromWhichContributed") = Strings.Left(FVUFields(61), 2) & "/" & Mid(FVUFields(61), 3, 2) & "/" & Strings.Right(FVUFields(61), 4)
            drSal.Item("DateToWhichContributed") = Strings.Left(FVUFields(62), 2) & "/" & Mid(FVUFields(62), 3, 2) & "/" & Strings.Right(FVUFields(62), 4)
            drSal.Item("AmountOfContributionRepaid") = Val(FVUFields(63))
            drSal.Item("AverageRateOfDeductionOfTax") = Val(FVUFields(64))
            drSal.Item("AmountOfTaxDeductedOnSuperannuationFund") = Val(FVUFields(65))
            drSal.Item("GrossTotalIncomeIncludingContribution") = Val(FVUFields(66))
            drSal.Item("PANCounter") = Trim(FVUFields(31))
            ' Fields at the end of the record exist only in newer files, so a shorter record
            ' stores an empty string instead.
            If FVUFields.Length > 79 Then
                drSal.Item("OptedNewRegime") = FVUFields(79)
            Else
                drSal.Item("OptedNewRegime") = ""
            End If
            If FVUFields.Length > 80 Then
                drSal.Item("OtherTDSTCS") = FVUFields(80)
            Else
                drSal.Item("OtherTDSTCS") = ""
            End If

        Else
            ' Errors in a field assignment are skipped here too, as in the other branch.
            On Error Resume Next
            drSal.Item("SalaryAndAllow") = Val(FVUFields(66))
            drSal.Item("Perquisites") = Val(FVUFields(67))
            drSal.Item("ProfitInLieu") = Val(FVUFields(68))
            drSal.Item("CurrEmplrTaxableAmt") = Val(FVUFields(33))
            drSal.Item("PrevEmplrTaxableAmt") = Val(FVUFields(34))
            drSal.Item("TotalSalary") = Val(FVUFields(12))
            drSal.Item("TravelConcession10Of5") = Val(FVUFields(69))
            drSal.Item("Gratuity10of10") = Val(FVUFields(70))
            drSal.Item("CommutedPension10of10A") = Val(FVUFields(71))
            drSal.Item("LeaveEncashment10Of10AA") = Val(FVUFields(72))
            drSal.Item("HRA10of13A") = Val(FVUFields(73))
            drSal.Item("WhetherHRAClaim") = FVUFields(38)
            drSal.Item("PANOfLandlord1") = FVUFields(39)
            drSal.Item("NameOfLandlord1") = FVUFields(40)
            drSal.Item("PANOfLandlord2") = FVUFields(41)
            drSal.Item("NameOfLandlord2") = FVUFields(42)
            drSal.Item("PANOfLandlord3") = FVUFields(43)
            drSal.Item("NameOfLandlord3") = FVUFields(44)
            drSal.Item("PANOfLandlord4") = FVUFields(45)
            drSal.Item("NameOfLandlord4") = FVUFields(46)
            drSal.Item("OtherSection10Exempt") = Val(FVUFields(74))
            drSal.Item("Allow10") = Val(FVUFields(75))
            drSal.Item("OtherSplAllow10of14") = Val(FVUFields(79))
            drSal.Item("TotalSalaryIncome") = Val(FVUFields(16))
            drSal.Item("HPIncome") = Val(FVUFields(17))
            drSal.Item("WhetherInterestPaidToLender") = FVUFields(48)
            drSal.Item("PANOfLender1") = FVUFields(50)
            drSal.Item("NameOfLender1") = FVUFields(51)
            drSal.Item("PANOfLender2") = FVUFields(52)
            drSal.Item("NameOfLender2") = FVUFields(53)
            drSal.Item("PANOfLender3") = FVUFields(54)
            drSal.Item("NameOfLender3") = FVUFields(55)
            drSal.Item("PANOfLender4") = FVUFields(56)
            drSal.Item("NameOfLender4") = FVUFields(57)
            drSal.Item("OtherIncome") = Val(FVUFields(76))
            drSal.Item("GrossTotalIncome") = Val(FVUFields(18))
            drSal.Item("Ded80CCE") = Val(FVUFields(30))
            drSal.Item("OtherDedChapVIA") = Val(FVUFields(21)) - Val(FVUFields(30))
            drSal.Item("TotalChapVIADeduction") = Val(FVUFields(21))
            drSal.Item("TotalTaxableIncome") = Val(FVUFields(22))
            drSal.Item("TaxOnIncome") = Val(FVUFields(23))
            drSal.Item("Rebate87A") = Val(FVUFields(77))
            drSal.Item("Surcharge") = Val(FVUFields(24))
            drSal.Item("EduCess") = Val(FVUFields(25))
            drSal.Item("Relief89") = Val(FVUFields(26))
            drSal.Item("TotalTaxPayable") = Val(FVUFields(27))
            drSal.Item("TDSCurrEmployer") = Val(FVUFields(35))
            drSal.Item("TDSPrevEmployer") = Val(FVUFields(36))
            drSal.Item("TotalTDS") = Val(FVUFields(28))
            drSal.Item("ExcessShortfall") = Val(FVUFields(29))
            ' In the text layout the higher-rate flag is field 37, not 38.
            If FVUFields(37) = "Y" Then
                drSal.Item("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(37) = "N" Then
                drSal.Item("WhetherHigherRate") = "No"
            End If
            drSal.Item("WhetherContributionsPaidByTrusteesSuperannuationFund") = FVUFields(58)
            drSal.Item("NameOfSuperannuationFund") = FVUFields(59)
            drSal.Item("DateFromWhichContributed") = Strings.Left(FVUFields(60), 2) & "/" & Mid(FVUFields(60), 3, 2) & "/" & Strings.Right(FVUFields(60), 4)
            drSal.Item("DateToWhichContributed") = Strings.Left(FVUFields(61), 2) & "/" & Mid(FVUFields(61), 3, 2) & "/" & Strings.Right(FVUFields(61), 4)
            drSal.Item("AmountOfContributionRepaid") = Val(FVUFields(62))
            drSal.Item("AverageRateOfDeductionOfTax") = Val(FVUFields(63))
            drSal.Item("AmountOfTaxDeductedOnSuperannuationFund") = Val(FVUFields(64))
            drSal.Item("GrossTotalIncomeIncludingContribution") = Val(FVUFields(65))
            ' In the text layout the regime flag is field 78, one place earlier than in the
            ' consolidated layout.
            If FVUFields.Length > 78 Then
                drSal.Item("OptedNewRegime") = FVUFields(78)
            Else
                drSal.Item("OptedNewRegime") = ""
            End If
            If FVUFields.Length > 80 Then
                drSal.Item("OtherTDSTCS") = FVUFields(80)
            Else
                drSal.Item("OtherTDSTCS") = ""
            End If

        End If
        ' These two fields have the same position in both layouts, so they are read after the
        ' branch.
        drSal.Item("SalaryDetRecNo") = Val(FVUFields(3))
        drSal.Item("ConsolidateMode") = Trim(FVUFields(4))

L0:
        Exit Sub
        MsgBox("Error at frmSalaryTDSComputation - ReadSalaryDetails201819 :" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Handles one C6A record for FY 2018-2019 onward by inserting one row into the Chapter VI-A
    ''' detail table of the year. For consolidated files and revised returns, it also adds
    ''' qualifying amounts to the running admissible total on the pending salary row.
    ''' </summary>
    Private Sub ReadChapVIADetails1819(ByVal FVUFields() As String, ByRef drSal As DataRow)

        Dim cmd As New SqlClient.SqlCommand
        Dim lsSql As String
        Dim lsTableName As String
        ' FY "2018-2019" gives "TDS_ComputationChapVIDetails_2018_2019".
        lsTableName = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")

        Dim dblAdmissible As Double = 0
        Dim dblGrossAmount As Double = 0
        Dim dblQual As Double = 0
        ' Shorter records carry only the deductible amount in field 6, so it also serves as the
        ' gross and qualifying amounts; e.g. a record of seven fields uses field 6 for all three.
        If FVUFields.Length > 7 Then
            dblGrossAmount = Val(FVUFields(7))
        Else
            dblGrossAmount = Val(FVUFields(6))
        End If
        If FVUFields.Length > 8 Then
            dblQual = Val(FVUFields(8))
        Else
            dblQual = Val(FVUFields(6))
        End If

        Select Case FVUFields(5)
            ' These sections are stored without a qualifying amount. Field 5 holds the section
            ' code, and field 6 holds the deductible amount.
            Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E"
                lsSql = "Insert Into " & lsTableName & "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,DeductibleAmount,PAN)Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & Replace(drSal.Item("SalDetRecNo").ToString, "'", "''") & "','" & Replace(FVUFields(5), "'", "''") & "'," & dblGrossAmount & "," & Val(FVUFields(6)) & ",'" & Replace(drSal.Item("PAN").ToString, "'", "''") & "')"
                If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
                    ' Only 80C, 80CCC and 80CCD(1) amounts count toward the 80CCE admissible
                    ' total.
                    If FVUFields(5) = "80C" Or FVUFields(5) = "80CCC" Or FVUFields(5) = "80CCD(1)" Then
                        dblAdmissible = dblAdmissible + Val(FVUFields(6))
                    End If
                End If

            Case "80CCE"
                ' An 80CCE record is saved under the section code "80C".
                lsSql = "Insert Into " & lsTableName & "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,DeductibleAmount,PAN)Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & Replace(drSal.Item("SalDetRecNo").ToString, "'", "''") & "','80C'," & dblGrossAmount & "," & Val(FVUFields(6)) & ",'" & Replace(drSal.Item("PAN").ToString, "'", "''") & "')"

            Case Else
                lsSql = "Insert Into " & lsTableName & "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount,PAN)Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & Replace(drSal.Item("SalDetRecNo").ToString, "'", "''") & "','" & Replace(FVUFields(5), "'", "''") & "'," & dblGrossAmount & "," & dblQual & "," & Val(FVUFields(6)) & ",'" & Replace(drSal.Item("PAN").ToString, "'", "''") & "')"

        End Select
        ' The row is inserted at once, unlike the salary row, which is added to its table later by
        ' the caller.
        Connect.RunSql(lsSql)

        lsSql = "Select * From " & lsTableName & ""
        Dim dtProp As DataTable = Connect.GetTable(lsSql)

        ' The amount is added to any earlier value and rounded to 2 decimals; e.g. 100000 for 80C
        ' and then 20000 for 80CCC give 120000. The first time, the empty column gives 0 through
        ' Val.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            drSal.Item("Ded80CCEAdmissible") = Math.Round(Val(drSal.Item("Ded80CCEAdmissible").ToString()) + dblAdmissible, 2)
        End If
    End Sub
    ''' <summary>
    ''' For an S16 record, field 5 selects the section 16 column and field 6 gives its amount. Other
    ''' codes leave the row unchanged.
    ''' </summary>
    Private Sub ReadSec16Details(ByVal FVUFields() As String, ByRef drRow As DataRow)
        ' On error a message is shown and the method returns, so the import loop continues with
        ' the next line.
        On Error GoTo L4

        Select Case FVUFields(5)
            Case "16(ii)"
                drRow.Item("EntertainmentTax") = Val(FVUFields(6))
            Case "16(iii)"
                drRow.Item("ProfTax") = Val(FVUFields(6))
            Case "16(ia)"
                drRow.Item("StandDeduction16ia") = Val(FVUFields(6))
        End Select
L3:
        Exit Sub
L4:
        MsgBox("Error at frmSalaryTDSComputation - ReadSec16Details :" & vbCrLf & Err.Description)
        Resume L3
    End Sub
    ''' <summary>
    ''' For files before FY 2018-2019, a C6A record sets one aggregate deduction column on the
    ''' pending salary row, chosen by the code in field 5. Unlisted codes are ignored.
    ''' </summary>
    Private Sub ReadChapVIADetails(ByVal FVUFields() As String, ByRef drRow As DataRow)
        On Error GoTo L4

        Select Case FVUFields(5)
            Case "80CCE"
                ' The value replaces any earlier one, so a later record with the same code
                ' overwrites it instead of adding to it.
                drRow.Item("Ded80CCE") = Val(FVUFields(6))
            Case "80CCG"
                drRow.Item("Ded80CCG") = Val(FVUFields(6))
            Case "OTHERS"
                drRow.Item("DedChapVIA") = Val(FVUFields(6))
        End Select
L3:
        Exit Sub
L4:
        MsgBox("Error at frmSalaryTDSComputation - ReadChapVIADetails :" & vbCrLf & Err.Description)
        Resume L3

    End Sub
End Class
