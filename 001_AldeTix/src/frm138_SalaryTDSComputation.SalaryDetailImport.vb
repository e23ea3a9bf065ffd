' Copies the fields of imported salary-return records into DataRows and a per-tax-year deduction
' table. ReadSalaryDetails201819 maps one salary-detail record onto a salary row by field
' position, using one index layout for Revised returns or Consolidate files and another for all
' other cases. ReadChapVIADetails1819 inserts one Chapter VI-A deduction line for that salary row,
' keyed by its SalDetRecNo and PAN. For Revised or Consolidate input, it also adds certain section
' amounts to the row's Ded80CCEAdmissible. ReadSec16Details and ReadChapVIADetails copy field 6
' into a single column chosen by the section code in field 5. All of them read form state such as
' cboReturnType, strTypeOfFile, strTaxYear and lblAssesseeNo.
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

#Region "Module Level Variables"

#End Region

    ''' <summary>
    ''' The record number shown and stored is lnSalDetailRecordNo + 1, so the counter is zero-based.
    ''' This method only reads it and never advances it. DoEvents lets the status label repaint
    ''' during a long import.
    ''' </summary>
    Private Sub ReadSalaryDetails201819(ByVal FVUFields() As String, ByRef drSal As DataRow)
        Application.DoEvents()
        lblStatus.Text = "Please Wait Salary Record :" & (lnSalDetailRecordNo + 1).ToString()
        drSal("AssesseeNo") = Val(lblAssesseeNo.Text)
        drSal("ReturnType") = cboReturnType.Text
        drSal("SalDetRecNo") = lnSalDetailRecordNo + 1
        drSal("PAN") = Trim(FVUFields(6))
        drSal("EmployeeName") = Trim(FVUFields(8))
        drSal("Designation") = ""
        drSal("Category") = Trim(FVUFields(9))
        ' Dates arrive as eight digits with no separators. Left 2 is the day, Mid(3,2) the month
        ' and Right 4 the year, so "01042023" becomes "01/04/2023".
        drSal("PeriodFrom") = Strings.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & Strings.Right(FVUFields(10), 4)
        drSal("PeriodTo") = Strings.Left(FVUFields(11), 2) & "/" & Mid(FVUFields(11), 3, 2) & "/" & Strings.Right(FVUFields(11), 4)

        ' In this layout most fields from position 33 on sit one index higher than in the Else
        ' branch. For example, SalaryAndAllow is field 67 here and 66 there, and TDSCurrEmployer
        ' is 36 here and 35 there. Fields 12 to 30 are read from the same positions in both
        ' layouts.
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            ' A missing index or a value the column rejects skips only that assignment, and
            ' execution moves on to the next line. A short record therefore leaves later columns
            ' unset instead of stopping the import.
            On Error Resume Next
            drSal("SalaryAndAllow") = Val(FVUFields(67))
            drSal("Perquisites") = Val(FVUFields(68))
            drSal("ProfitInLieu") = Val(FVUFields(69))
            drSal("CurrEmplrTaxableAmt") = Val(FVUFields(34))
            drSal("PrevEmplrTaxableAmt") = Val(FVUFields(35))
            drSal("TotalSalary") = Val(FVUFields(12))
            drSal("TravelConcession10Of5") = Val(FVUFields(70))
            drSal("Gratuity10of10") = Val(FVUFields(71))
            drSal("CommutedPension10of10A") = Val(FVUFields(72))
            drSal("LeaveEncashment10Of10AA") = Val(FVUFields(73))
            drSal("HRA10of13A") = Val(FVUFields(74))
            drSal("WhetherHRAClaim") = FVUFields(39)
            drSal("PANOfLandlord1") = FVUFields(40)
            drSal("NameOfLandlord1") = FVUFields(41)
            drSal("PANOfLandlord2") = FVUFields(42)
            drSal("NameOfLandlord2") = FVUFields(43)
            drSal("PANOfLandlord3") = FVUFields(44)
            drSal("NameOfLandlord3") = FVUFields(45)
            drSal("PANOfLandlord4") = FVUFields(46)
            drSal("NameOfLandlord4") = FVUFields(47)
            drSal("OtherSection10Exempt") = Val(FVUFields(75))
            drSal("Allow10") = Val(FVUFields(76))
            drSal("OtherSplAllow10of14") = Val(FVUFields(79))
            drSal("TotalSalaryIncome") = Val(FVUFields(16))
            drSal("HPIncome") = Val(FVUFields(17))
            drSal("WhetherInterestPaidToLender") = FVUFields(49)
            drSal("PANOfLender1") = FVUFields(51)
            drSal("NameOfLender1") = FVUFields(52)
            drSal("PANOfLender2") = FVUFields(53)
            drSal("NameOfLender2") = FVUFields(54)
            drSal("PANOfLender3") = FVUFields(55)
            drSal("NameOfLender3") = FVUFields(56)
            drSal("PANOfLender4") = FVUFields(57)
            drSal("NameOfLender4") = FVUFields(58)
            drSal("OtherIncome") = Val(FVUFields(77))
            drSal("GrossTotalIncome") = Val(FVUFields(18))
            ' Only this layout also sets LastGrossTotalIncome, copying it from the same field as
            ' GrossTotalIncome.
            drSal("LastGrossTotalIncome") = Val(FVUFields(18))
            drSal("Ded80CCE") = Val(FVUFields(30))
            ' Other deductions are the Chapter VI-A total less the 80CCE part. A total of 150000
            ' with 120000 under 80CCE gives 30000.
            drSal("OtherDedChapVIA") = Val(FVUFields(21)) - Val(FVUFields(30))
            drSal("TotalChapVIADeduction") = Val(FVUFields(21))
            drSal("TotalTaxableIncome") = Val(FVUFields(22))
            drSal("TaxOnIncome") = Val(FVUFields(23))
            drSal("Rebate87A") = Val(FVUFields(78))
            drSal("Surcharge") = Val(FVUFields(24))
            drSal("EduCess") = Val(FVUFields(25))
            drSal("Relief89") = Val(FVUFields(26))
            drSal("TotalTaxPayable") = Val(FVUFields(27))
            drSal("TDSCurrEmployer") = Val(FVUFields(36))
            drSal("TDSPrevEmployer") = Val(FVUFields(37))
            drSal("TotalTDS") = Val(FVUFields(28))
            drSal("ExcessShortfall") = Val(FVUFields(29))
            ' Only an exact "Y" or "N" sets WhetherHigherRate. Any other value leaves the column
            ' as it was.
            If FVUFields(38) = "Y" Then
                drSal("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(38) = "N" Then
                drSal("WhetherHigherRate") = "No"
            End If
            drSal("WhetherContributionsPaidByTrusteesSuperannuationFund") = FVUFields(59)
            drSal("NameOfSuperannuationFund") = FVUFields(60)
            drSal("DateFromWhichContributed") = Strings.Left(FVUFields(61), 2) & "/" & Mid(FVUFields(61), 3, 2) & "/" & Strings.Right(FVUFields(61), 4)
            drSal("DateToWhichContributed") = Strings.Left(FVUFields(62), 2) & "/" & Mid(FVUFields(62), 3, 2) & "/" & Strings.Right(FVUFields(62), 4)
            drSal("AmountOfContributionRepaid") = Val(FVUFields(63))
            drSal("AverageRateOfDeductionOfTax") = Val(FVUFields(64))
            drSal("AmountOfTaxDeductedOnSuperannuationFund") = Val(FVUFields(65))
            drSal("GrossTotalIncomeIncludingContribution") = Val(FVUFields(66))
            drSal("PANCounter") = Trim(FVUFields(31))
            ' The trailing regime and other TDS/TCS fields are optional. Checking the array length
            ' gives a shorter record "" for them instead of an index error.
            If FVUFields.Length > 79 Then
                drSal("OptedNewRegime") = FVUFields(79)
            Else
                drSal("OptedNewRegime") = ""
            End If
            If FVUFields.Length > 80 Then
                drSal("OtherTDSTCS") = FVUFields(80)
            Else
                drSal("OtherTDSTCS") = ""
            End If
        Else
            On Error Resume Next
            drSal("SalaryAndAllow") = Val(FVUFields(66))
            drSal("Perquisites") = Val(FVUFields(67))
            drSal("ProfitInLieu") = Val(FVUFields(68))
            drSal("CurrEmplrTaxableAmt") = Val(FVUFields(33))
            drSal("PrevEmplrTaxableAmt") = Val(FVUFields(34))
            drSal("TotalSalary") = Val(FVUFields(12))
            drSal("TravelConcession10Of5") = Val(FVUFields(69))
            drSal("Gratuity10of10") = Val(FVUFields(70))
            drSal("CommutedPension10of10A") = Val(FVUFields(71))
            drSal("LeaveEncashment10Of10AA") = Val(FVUFields(72))
            drSal("HRA10of13A") = Val(FVUFields(73))
            drSal("WhetherHRAClaim") = FVUFields(38)
            drSal("PANOfLandlord1") = FVUFields(39)
            drSal("NameOfLandlord1") = FVUFields(40)
            drSal("PANOfLandlord2") = FVUFields(41)
            drSal("NameOfLandlord2") = FVUFields(42)
            drSal("PANOfLandlord3") = FVUFields(43)
            drSal("NameOfLandlord3") = FVUFields(44)
            drSal("PANOfLandlord4") = FVUFields(45)
            drSal("NameOfLandlord4") = FVUFields(46)
            drSal("OtherSection10Exempt") = Val(FVUFields(74))
            drSal("Allow10") = Val(FVUFields(75))
            drSal("OtherSplAllow10of14") = Val(FVUFields(79))
            drSal("TotalSalaryIncome") = Val(FVUFields(16))
            drSal("HPIncome") = Val(FVUFields(17))
            drSal("WhetherInterestPaidToLender") = FVUFields(48)
            drSal("PANOfLender1") = FVUFields(50)
            drSal("NameOfLender1") = FVUFields(51)
            drSal("PANOfLender2") = FVUFields(52)
            drSal("NameOfLender2") = FVUFields(53)
            drSal("PANOfLender3") = FVUFields(54)
            drSal("NameOfLender3") = FVUFields(55)
            drSal("PANOfLender4") = FVUFields(56)
            drSal("NameOfLender4") = FVUFields(57)
            drSal("OtherIncome") = Val(FVUFields(76))
            drSal("GrossTotalIncome") = Val(FVUFields(18))
            drSal("Ded80CCE") = Val(FVUFields(30))
            drSal("OtherDedChapVIA") = Val(FVUFields(21)) - Val(FVUFields(30))
            drSal("TotalChapVIADeduction") = Val(FVUFields(21))
            drSal("TotalTaxableIncome") = Val(FVUFields(22))
            drSal("TaxOnIncome") = Val(FVUFields(23))
            drSal("Rebate87A") = Val(FVUFields(77))
            drSal("Surcharge") = Val(FVUFields(24))
            drSal("EduCess") = Val(FVUFields(25))
            drSal("Relief89") = Val(FVUFields(26))
            drSal("TotalTaxPayable") = Val(FVUFields(27))
            drSal("TDSCurrEmployer") = Val(FVUFields(35))
            drSal("TDSPrevEmployer") = Val(FVUFields(36))
            drSal("TotalTDS") = Val(FVUFields(28))
            drSal("ExcessShortfall") = Val(FVUFields(29))
            If FVUFields(37) = "Y" Then
                drSal("WhetherHigherRate") = "Yes"
            ElseIf FVUFields(37) = "N" Then
                drSal("WhetherHigherRate") = "No"
            End If
            drSal("WhetherContributionsPaidByTrusteesSuperannuationFund") = FVUFields(58)
            drSal("NameOfSuperannuationFund") = FVUFields(59)
            drSal("DateFromWhichContributed") = Strings.Left(FVUFields(60), 2) & "/" & Mid(FVUFields(60), 3, 2) & "/" & Strings.Right(FVUFields(60), 4)
            drSal("DateToWhichContributed") = Strings.Left(FVUFields(61), 2) & "/" & Mid(FVUFields(61), 3, 2) & "/" & Strings.Right(FVUFields(61), 4)
            drSal("AmountOfContributionRepaid") = Val(FVUFields(62))
            drSal("AverageRateOfDeductionOfTax") = Val(FVUFields(63))
            drSal("AmountOfTaxDeductedOnSuperannuationFund") = Val(FVUFields(64))
            drSal("GrossTotalIncomeIncludingContribution") = Val(FVUFields(65))
            ' In this layout the regime flag sits at index 78, so the length test is one lower
            ' than in the other branch.
            If FVUFields.Length > 78 Then
                drSal("OptedNewRegime") = FVUFields(78)
            Else
                drSal("OptedNewRegime") = ""
            End If
            If FVUFields.Length > 80 Then
                drSal("OtherTDSTCS") = FVUFields(80)
            Else
                drSal("OtherTDSTCS") = ""
            End If
        End If

        ' The record number and consolidate mode come from fields 3 and 4 in both layouts, so they
        ' are read after the branch. On Error Resume Next is still active at this point.
        drSal("SalaryDetRecNo") = Val(FVUFields(3))
        drSal("ConsolidateMode") = Trim(FVUFields(4))
        Exit Sub

ErrHand:
        MsgBox("Error at frm138_SalaryTDSComputation - ReadSalaryDetails201819 :" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrHand1
ErrHand1:
    End Sub

    ''' <summary>
    ''' Field 5 is the section code and field 6 the deductible amount. Fields 7 and 8, when present,
    ''' give the gross and qualifying amounts. The insert ties the line to the salary row through
    ''' SalDetRecNo and PAN, with single quotes doubled in the text values.
    ''' </summary>
    Private Sub ReadChapVIADetails1819(ByVal FVUFields() As String, ByRef drSal As DataRow)
        Dim cmd As New SqlClient.SqlCommand
        Dim sql As String
        Dim tblTDSChapVIA As DataTable
        Dim strSQL As String
        Dim lnTaxPayable As Double = 0, lnGrossAmountCA As Double = 0, lnNetAmountDeductible As Double = 0

        strSQL = "TDS_ComputationChapVIDetails_" & strTaxYear

        ' Records too short to carry separate gross or qualifying amounts fall back to field 6.
        ' With only seven fields, all three stored amounts equal field 6.
        If FVUFields.Length > 7 Then
            lnGrossAmountCA = Val(FVUFields(7))
        Else
            lnGrossAmountCA = Val(FVUFields(6))
        End If
        If FVUFields.Length > 8 Then
            lnNetAmountDeductible = Val(FVUFields(8))
        Else
            lnNetAmountDeductible = Val(FVUFields(6))
        End If
        Select Case FVUFields(5)
            ' These sections store gross and deductible amounts but no qualifying amount.
            Case "80C", "80CCC", "80CCD(1)", "80CCD(1B)", "80CCD(2)", "80D", "80E"
                sql = "Insert Into " & strSQL &
                        "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,DeductibleAmount,PAN)" &
                        "Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & drSal("SalDetRecNo").ToString & "','" & FVUFields(5) & "'," & lnGrossAmountCA & "," & Val(FVUFields(6)) & ",'" & Replace(drSal("PAN").ToString, "'", "''") & "')"
                ' lnTaxPayable starts at 0 on each call, so it holds only this line's amount. It
                ' is set only for 80C, 80CCC or 80CCD(1) in Revised or Consolidate input. Any
                ' other section adds nothing.
                If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
                    If FVUFields(5) = "80C" Or FVUFields(5) = "80CCC" Or FVUFields(5) = "80CCD(1)" Then
                        lnTaxPayable += Val(FVUFields(6))
                    End If
                End If
            ' An 80CCE line is stored under section id "80C", not under its own code.
            Case "80CCE"
                sql = "Insert Into " & strSQL &
                       "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,DeductibleAmount,PAN)" &
                       "Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & drSal("SalDetRecNo").ToString & "','80C'," & lnGrossAmountCA & "," & Val(FVUFields(6)) & ",'" & Replace(drSal("PAN").ToString, "'", "''") & "')"
            ' Any other code keeps its own section id and also stores the qualifying amount taken
            ' from field 8, or from field 6 for short records.
            Case Else
                sql = "Insert Into " & strSQL &
                      "(AssesseeNo,ReturnType,SalaryID,SectionID,GrossAmount,QualifyingAmount,DeductibleAmount,PAN)" &
                      "Values(" & Val(lblAssesseeNo.Text) & ",'" & Replace(cboReturnType.Text, "'", "''") & "','" & drSal("SalDetRecNo").ToString & "','" & Replace(FVUFields(5), "'", "''") & "'," & lnGrossAmountCA & "," & lnNetAmountDeductible & "," & Val(FVUFields(6)) & ",'" & Replace(drSal("PAN").ToString, "'", "''") & "')"
        End Select

        Connect.RunSql(sql)
        sql = "Select * From " & strSQL & ""
        tblTDSChapVIA = Connect.GetTable(sql)
        If cboReturnType.Text = "Revised" Or strTypeOfFile = "Consolidate" Then
            ' The running Ded80CCEAdmissible grows by one line per call and is rounded to two
            ' decimals. Val reads a blank value as 0, so "" plus a 50000 80C line gives 50000. A
            ' later 80CCC line of 10000 then makes 60000.
            drSal("Ded80CCEAdmissible") = Math.Round(Val(drSal("Ded80CCEAdmissible").ToString()) + lnTaxPayable, 2)
        End If
    End Sub

    ''' <summary>
    ''' Copies field 6 into the column for the section 16 code in field 5; for example, "16(iii)"
    ''' fills ProfTax. An unknown code leaves the row unchanged. A repeated code overwrites the
    ''' earlier value rather than adding to it.
    ''' </summary>
    Private Sub ReadSec16Details(ByVal FVUFields() As String, ByRef drRow As DataRow)
        Select Case FVUFields(5)
            Case "16(ii)"
                drRow("EntertainmentTax") = Val(FVUFields(6))
            Case "16(iii)"
                drRow("ProfTax") = Val(FVUFields(6))
            Case "16(ia)"
                drRow("StandDeduction16ia") = Val(FVUFields(6))
        End Select
    End Sub
    ''' <summary>
    ''' Works the same way for 80CCE, 80CCG and OTHERS. Any other code is ignored, and a repeated
    ''' code replaces the previous amount.
    ''' </summary>
    Private Sub ReadChapVIADetails(ByVal FVUFields() As String, ByRef drRow As DataRow)
        Select Case FVUFields(5)
            Case "80CCE"
                drRow("Ded80CCE") = Val(FVUFields(6))
            Case "80CCG"
                drRow("Ded80CCG") = Val(FVUFields(6))
            Case "OTHERS"
                drRow("DedChapVIA") = Val(FVUFields(6))
        End Select
    End Sub

End Class
