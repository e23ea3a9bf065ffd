' Fills the quick-links form's challan fields (BSR code, deposit date, challan number and amount)
' for the form type, financial year and quarter chosen in the combo boxes. The method first runs a
' grouping query that ranks challan identifiers and keeps the first one as lnChallan. It then runs
' a second query for that one challan and copies its columns into the text boxes. With the
' auto-fill box checked, identifiers come from TDS_ComputationChallan filtered through the year's
' transaction table. Otherwise they come from return rows supplied by QuarterRows and are matched
' against a year-and-quarter subquery of the same challan table, and every query runs through the
' SQL Server or MySQL reader chosen by blnIsMySql.
Imports System.Data.SqlClient
Imports System.Environment


Partial Public Class frmTDSCPCQuickLinks
    Inherits System.Windows.Forms.Form

    'Load All Challan Details
    Public Sub LoadChallanDetails(ByVal blnRevised As Boolean)
        ' Any runtime error below jumps to L1, which shows it in a message box and leaves through
        ' L0, so the error is reported here instead of being raised to the caller.
        On Error GoTo L1

        ' lnSQL holds the ranking query whose first row picks the challan; lnSQL2 holds the detail
        ' query for that challan, and if it stays empty nothing is filled in.
        Dim lnSQL As String = ""
        Dim lnSQL2 As String = ""
        ' The chosen identifier is a ChallanID in auto-fill mode, otherwise a ChallanRowNo or, for
        ' 24Q, a ChallanNo from the return rows; it stays 0 for an unrecognised form type.
        Dim lnChallan As Long
        ' lblTableName becomes a derived-table subquery over TDS_ComputationChallan aliased C, and
        ' lblTableName2 the row source from QuarterRows; both are spliced directly into FROM
        ' clauses.
        Dim lblTableName As String = ""
        Dim lblTableName2 As String = ""
        Dim StrSQL As String = ""
        Dim intRow As Integer = 0

        lnChallan = 0

        ' Index 0 of each combo is treated as no selection; all three are needed because the year
        ' names the table, the quarter filters the rows and the form type picks the branch.
        If cboFY.SelectedIndex = 0 Or cboQuarter.SelectedIndex = 0 Or cboFormType.SelectedIndex = 0 Then
            Exit Sub
        End If

        ' Only the BSR code and date are reset here; the challan number and amount are cleared
        ' later, and only once a detail query exists, so an unknown form type keeps their old
        ' values.
        txtBSRCode.Text = ""
        ' Resetting to the mask's placeholder pattern empties the date, which is refilled only if
        ' the chosen challan has a non-empty deposit date.
        mskDateOFDeposit.Text = "__/__/____"

        If cboFormType.Text = "26Q" Then
            ' For 26Q the year's hyphens become underscores to form the table name, whereas the
            ' 27Q and 27EQ branches quote the raw year text with brackets or backticks.
            StrSQL = "TDS_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_")
            If chkAutoFillDataFromComputation.Checked = True Then
                ' Runs before the ranking query, which reads the non-salary transaction table
                ' named in StrSQL.
                Call CheckTDSNonSalaryTDSTransactionTable()
                ' Auto-fill ranking keeps challans with a positive deposit that are tagged by this
                ' quarter's original-return transactions with a usable PAN, then groups by
                ' ChallanID and sorts by descending count. The first row read supplies the
                ' challan. Auto-fill queries filter on lnAssesseeNo, the manual ones on the text
                ' of lblAssesseeNo.
                lnSQL = "Select ChallanID, Count(ChallanID) from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And TotalTaxDeposited > 0 And ChallanID IN ( Select Distinct TagedChallanID From " & StrSQL & "  Where AssesseeNo = " & lnAssesseeNo & " And ReturnType ='Original' And Quarter='" & cboQuarter.Text & "' And TagedChallanID > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','')) Group By ChallanID  Order by  Count(ChallanID) Desc"
            Else
                ' The 26Q return keeps the quarter's rows in the year's table (001's Form 140, 006's
                ' 26Q form, which names it with the year as shown) and its challans in
                ' TDS_ComputationChallan by year and quarter; both are read under the column names
                ' used below.
                lblTableName = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode As BankBranchCodeReceiptNo, DateOfDeposit As DateOfChallan, ModeOfDeposite As ModeOfDeposit, ChallanNo As ChallanDDOSNo, TotalTaxDeposited From TDS_ComputationChallan Where FY = '" & cboFY.Text & "' And Quarter = '" & cboQuarter.Text & "') C"
                ' QuarterRows returning Nothing ends the method with the BSR code and date already
                ' blanked but lblCNO, challan number and amount untouched.
                lblTableName2 = QuarterRows("26Q")
                If lblTableName2 Is Nothing Then
                    Exit Sub
                End If
                ' Revised returns rank only rows whose PANFlag is Y, while original returns skip
                ' that filter; both drop rows without positive tax and rows with placeholder PANs.
                If blnRevised = True Then
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And TotalTaxDeducted > 0 And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And PANFlag='Y' Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                Else
                    ' Grouping by ChallanRowNo with a descending count puts first the challan
                    ' referenced by the most qualifying rows; ties come in whatever order the
                    ' database returns.
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And TotalTaxDeducted > 0 And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                End If

            End If

            ' Both branches do the same work on different providers; only the reader type and the
            ' helper that opens it differ.
            If blnIsMySql = False Then
                Dim oRs As SqlDataReader = GetReader(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        ' Only the first row is read. A null identifier becomes 0 here for 26Q,
                        ' whereas 27Q uses 1, and a query with no rows gives 1 in every form.
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 0, oRs("ChallanRowNo")))
                    End If
                Else
                    ' With no qualifying rows, identifier 1 is assumed, so the detail query still
                    ' runs and fills the fields if such a challan exists.
                    lnChallan = 1
                End If
                ' The reader is closed before the detail query opens its own reader.
                oRs.Close()
            Else
                Dim oRs As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 0, oRs("ChallanRowNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            End If
            If chkAutoFillDataFromComputation.Checked = True Then
                ' Auto-fill details come straight from TDS_ComputationChallan by AssesseeNo and
                ' ChallanID; ModeOfDeposit is not selected, and the reader below never reads it.
                lnSQL2 = "Select  BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,ChallanNo,TotalTaxDeposited from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And ChallanID =" & lnChallan
            Else
                If blnRevised = True Then
                    ' The 26Q challan columns are aliased so the reader below can use the same
                    ' names for every form.
                    lnSQL2 = "Select  BankBranchCodeReceiptNo as BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanDDOSNo as ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And SrNo=" & lnChallan
                Else
                    ' In manual mode SrNo is the ChallanID alias inside lblTableName, so the
                    ' row-side identifier is matched against challan IDs of the selected year and
                    ' quarter.
                    lnSQL2 = "Select  BankBranchCodeReceiptNo as BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanDDOSNo as ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And SrNo=" & lnChallan
                End If
            End If

        ElseIf cboFormType.Text = "27Q" Then
            If chkAutoFillDataFromComputation.Checked = True Then
                ' Same ranking as 26Q against the year's non-resident transaction table, whose
                ' name is quoted with backticks for MySQL and brackets for SQL Server.
                lnSQL = "Select ChallanID, Count(ChallanID) from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And TotalTaxDeposited > 0 And ChallanID IN ( Select Distinct TagedChallanID From " & IIf(blnIsMySql, "`", "[") & "TDS_NonResidentTDSTransaction_" & cboFY.Text & IIf(blnIsMySql, "`", "]") & "  Where AssesseeNo = " & lnAssesseeNo & " And ReturnType ='Original' And Quarter='" & cboQuarter.Text & "' And TagedChallanID > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','')) Group By ChallanID  Order by  Count(ChallanID) Desc"
            Else
                ' The 27Q return: 001's Form 144 or 006's 27Q year table, challans as for 26Q.
                lblTableName = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode As BankBranchCode, DateOfDeposit As DateOfChallan, ModeOfDeposite As ModeOfDeposit, ChallanNo, TotalTaxDeposited From TDS_ComputationChallan Where FY = '" & cboFY.Text & "' And Quarter = '" & cboQuarter.Text & "') C"
                lblTableName2 = QuarterRows("27Q")
                If lblTableName2 Is Nothing Then
                    Exit Sub
                End If
                If blnRevised = True Then
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType ='Revised' And TotalTaxDeducted > 0 And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And PANFlag='Y' Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                Else
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & "  And ReturnType ='Original' And TotalTaxDeducted > 0 And DudecteePAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                End If
            End If
            If blnIsMySql = False Then
                Dim oRs As SqlDataReader = GetReader(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        ' For 27Q a null identifier falls back to 1, the same value used when no
                        ' row is found.
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 1, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 1, oRs("ChallanRowNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            Else
                Dim oRs As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 1, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 1, oRs("ChallanRowNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            End If
            If chkAutoFillDataFromComputation.Checked = True Then
                lnSQL2 = "Select  BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,ChallanNo,TotalTaxDeposited from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And ChallanID =" & lnChallan
            Else
                If blnRevised = True Then
                    lnSQL2 = "Select BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And SrNo=" & lnChallan
                Else
                    lnSQL2 = "Select BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And SrNo=" & lnChallan
                End If
            End If

        ElseIf cboFormType.Text = "24Q" Then
            StrSQL = "TDS_SalaryTDSTransaction_" & cboFY.Text
            If chkAutoFillDataFromComputation.Checked = True Then
                ' In auto-fill mode the salary computation table is checked first; the ranking
                ' query for this case is built after this block, in one form per provider.
                Call CheckTDSSalaryTDSComputationTable()
            Else
                ' The 24Q return: 001's Form 138 or 006's 24Q year table, challans as for 26Q.
                lblTableName = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode, DateOfDeposit, ModeOfDeposite As Mode, ChallanNo, TotalTaxDeposited From TDS_ComputationChallan Where FY = '" & cboFY.Text & "' And Quarter = '" & cboQuarter.Text & "') C"
                ' Without a row source from QuarterRows there is nothing to rank, so the method
                ' returns.
                lblTableName2 = QuarterRows("24Q")
                If lblTableName2 Is Nothing Then
                    Exit Sub
                End If
                If blnRevised = True Then
                    ' 24Q rows group on ChallanNo and filter on TotalTDSDeducted and PAN, unlike
                    ' the ChallanRowNo, TotalTaxDeducted and DudecteePAN columns of 26Q and 27Q.
                    lnSQL = "Select ChallanNo, Count(ChallanNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And TotalTDSDeducted > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And PANFlag='Y' Group By ChallanNo  Order by  Count(ChallanNo) Desc"
                Else
                    lnSQL = "Select ChallanNo, Count(ChallanNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And TotalTDSDeducted > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') Group By ChallanNo  Order by  Count(ChallanNo) Desc"
                End If
            End If
            If chkAutoFillDataFromComputation.Checked = True Then
                If blnIsMySql = False Then
                    ' SQL Server form of the 24Q auto-fill ranking, with the year table name in
                    ' brackets; the MySQL form below differs only in using backticks.
                    lnSQL = "Select ChallanID, Count(ChallanID) from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And TotalTaxDeposited > 0 And ChallanID IN ( Select Distinct TagedChallanID From [TDS_SalaryTDSTransaction_" & cboFY.Text & "]  Where AssesseeNo = " & lnAssesseeNo & " And ReturnType ='Original' And Quarter='" & cboQuarter.Text & "' And TagedChallanID > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','')) Group By ChallanID  Order by  Count(ChallanID) Desc"
                Else
                    lnSQL = "Select ChallanID, Count(ChallanID) from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And TotalTaxDeposited > 0 And ChallanID IN ( Select Distinct TagedChallanID From `TDS_SalaryTDSTransaction_" & cboFY.Text & "`  Where AssesseeNo = " & lnAssesseeNo & " And ReturnType ='Original' And Quarter='" & cboQuarter.Text & "' And TagedChallanID > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','')) Group By ChallanID  Order by  Count(ChallanID) Desc"
                End If
            End If
            If blnIsMySql = False Then
                Dim oRs As SqlDataReader = GetReader(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        ' 24Q ranks by the rows' ChallanNo, so that value is what the detail query
                        ' matches to SrNo.
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanNo")), 0, oRs("ChallanNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            Else
                Dim oRs As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanNo")), 0, oRs("ChallanNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            End If

            If chkAutoFillDataFromComputation.Checked = True Then
                lnSQL2 = "Select BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,ChallanNo,TotalTaxDeposited from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And ChallanID =" & lnChallan
            Else
                If blnRevised = True Then
                    ' The 24Q challan's BSRCode, DateOfDeposit and Mode are aliased to the names
                    ' the reader below expects.
                    lnSQL2 = "Select BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,Mode as ModeOfDeposit,  ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And SrNo=" & lnChallan
                Else
                    lnSQL2 = "Select BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,Mode as ModeOfDeposit,  ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And SrNo=" & lnChallan
                End If
            End If
        ElseIf cboFormType.Text = "27EQ" Then
            If chkAutoFillDataFromComputation.Checked = True Then
                ' 27EQ auto-fill reads the year's TDS_NonSalaryTCSTransaction table with the same
                ' filters as the other forms.
                lnSQL = "Select ChallanID, Count(ChallanID) from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And TotalTaxDeposited > 0 And ChallanID IN ( Select Distinct TagedChallanID From " & IIf(blnIsMySql, "`", "[") & "TDS_NonSalaryTCSTransaction_" & cboFY.Text & IIf(blnIsMySql, "`", "]") & "  Where AssesseeNo = " & lnAssesseeNo & " And ReturnType ='Original' And Quarter='" & cboQuarter.Text & "' And TagedChallanID > 0 And PAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','')) Group By ChallanID  Order by  Count(ChallanID) Desc"
            Else
                ' The 27EQ return: 001's Form 143 or 006's 27EQ year table, challans as for 26Q.
                lblTableName = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode As BankBranchCode, DateOfDeposit As DateOfChallan, ModeOfDeposite As ModeOfDeposit, ChallanNo, TotalTaxDeposited From TDS_ComputationChallan Where FY = '" & cboFY.Text & "' And Quarter = '" & cboQuarter.Text & "') C"
                lblTableName2 = QuarterRows("27EQ")
                If lblTableName2 Is Nothing Then
                    Exit Sub
                End If
                If blnRevised = True Then
                    ' 27EQ rows carry TotalTaxCollected and PartyPAN in place of the deduction and
                    ' deductee PAN columns used by 26Q and 27Q.
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And TotalTaxCollected > 0 And PartyPAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') And PANFlag='Y' Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                Else
                    lnSQL = "Select ChallanRowNo, Count(ChallanRowNo) from " & lblTableName2 & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And TotalTaxCollected > 0 And PartyPAN NOT IN ('PANNOTAVBL','PANINVALID','PANAPPLIED','') Group By ChallanRowNo  Order by  Count(ChallanRowNo) Desc"
                End If
            End If

            If blnIsMySql = False Then
                Dim oRs As SqlDataReader = GetReader(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        ' Here a null ChallanRowNo falls back to 1, while a null ChallanID in
                        ' auto-fill falls back to 0.
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 1, oRs("ChallanRowNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            Else
                Dim oRs As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(lnSQL)
                If oRs.Read Then
                    If chkAutoFillDataFromComputation.Checked = True Then
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanID")), 0, oRs("ChallanID")))
                    Else
                        lnChallan = Val(IIf(IsDBNull(oRs("ChallanRowNo")), 1, oRs("ChallanRowNo")))
                    End If
                Else
                    lnChallan = 1
                End If
                oRs.Close()
            End If

            If chkAutoFillDataFromComputation.Checked = True Then
                lnSQL2 = "Select BSRCode as BankBranchCode,DateOfDeposit as DateOfChallan,ChallanNo,TotalTaxDeposited from TDS_ComputationChallan Where AssesseeNo = " & lnAssesseeNo & " And ChallanID =" & lnChallan
            Else
                If blnRevised = True Then
                    lnSQL2 = "Select BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Revised' And SrNo=" & lnChallan
                Else
                    lnSQL2 = "Select BankBranchCode,DateOfChallan,ModeOfDeposit,ChallanNo,TotalTaxDeposited from " & lblTableName & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType ='Original' And SrNo=" & lnChallan
                End If
            End If
        Else
            ' Any other form type leaves lnChallan at 0 and no detail query, so the method shows 0
            ' and returns.
            lnSQL2 = ""
        End If
        ' The chosen identifier is shown even when the detail query then finds no matching
        ' challan.
        lblCNO.Text = lnChallan

        If lnSQL2 = "" Then
            Exit Sub
        End If
        ' Cleared here so that a challan with no matching detail row leaves both boxes empty
        ' instead of showing the previous selection.
        txtChallanNo.Text = ""
        txtChallanAmount.Text = ""
        If blnIsMySql = False Then
            Dim orD As SqlDataReader = GetReader(lnSQL2)

            ' Only the first detail row is used; if none matches, the BSR code and date keep the
            ' values reset at the start.
            If orD.Read Then
                txtBSRCode.Text = IIf(IsDBNull(orD("BankBranchCode")), "", orD("BankBranchCode"))
                ' A null date maps to an empty string and is skipped; otherwise CDate parses it
                ' and it is written as dd/MM/yyyy to fit the mask.
                If IIf(IsDBNull(orD("DateOfChallan")), "", orD("DateOfChallan")) <> "" Then
                    mskDateOFDeposit.Text = CDate(IIf(IsDBNull(orD("DateOfChallan")), "", orD("DateOfChallan"))).ToString("dd/MM/yyyy")
                End If

                If chkAutoFillDataFromComputation.Checked = True Then
                    txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                Else
                    If cboFormType.Text = "27EQ" Then
                        txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                    Else
                        txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                    End If
                End If
                ' A null amount becomes an empty string, which Val turns into 0. The value is
                ' rounded to two places and formatted with two decimals, a leading zero, no
                ' parentheses for negatives and no digit grouping, so 1234.567 shows as 1234.57
                ' and a null as 0.00.
                txtChallanAmount.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(orD("TotalTaxDeposited")), "", orD("TotalTaxDeposited"))), 2), 2, TriState.True, TriState.False, TriState.False)

            End If
            orD.Close()
        Else
            ' MySQL copy of the same field mapping, reading the same aliased column names.
            Dim orD As MySql.Data.MySqlClient.MySqlDataReader = GetReaderMysql(lnSQL2)

            If orD.Read Then
                txtBSRCode.Text = IIf(IsDBNull(orD("BankBranchCode")), "", orD("BankBranchCode"))
                If IIf(IsDBNull(orD("DateOfChallan")), "", orD("DateOfChallan")) <> "" Then
                    mskDateOFDeposit.Text = CDate(IIf(IsDBNull(orD("DateOfChallan")), "", orD("DateOfChallan"))).ToString("dd/MM/yyyy")
                End If
                If chkAutoFillDataFromComputation.Checked = True Then
                    txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                Else
                    If cboFormType.Text = "27EQ" Then
                        txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                    Else
                        txtChallanNo.Text = IIf(IsDBNull(orD("ChallanNo")), "", orD("ChallanNo"))
                    End If
                End If


                txtChallanAmount.Text = FormatNumber(Math.Round(Val(IIf(IsDBNull(orD("TotalTaxDeposited")), "", orD("TotalTaxDeposited"))), 2), 2, TriState.True, TriState.False, TriState.False)
            End If
            orD.Close()
        End If
L0:
        Exit Sub
' Error exit shows the method name and the error text, then Resume L0 clears the error state and
' leaves through Exit Sub.
L1:
        MsgBox("Error at frmTDSCPCQuickLinks : LoadChallanDetails " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub

End Class
