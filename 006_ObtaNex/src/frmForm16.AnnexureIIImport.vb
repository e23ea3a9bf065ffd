' Builds the deposited-tax annexure rows for one employee's certificate. It reads the four
' quarters of salary deductions from the year's deductee table, pairs each with a challan, and
' writes the result in place of the certificate's old rows. A first select on the annexure table
' only supplies an empty DataTable with the right columns. Each quarter then picks Original or
' Revised from its own combo, builds a grouped query matched by PAN or, for placeholder PANs, by
' employee name, and appends one row per dated challan. After Q4 the old rows are deleted and the
' collected rows are saved in one UpdateDataSet call. Errors go to the handler, which shows them
' and raises them again.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    '======================================================
    Private Sub ImportAnnexureII(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        'to get previously deposited tax
        On Error GoTo L1
        ' Set from each quarter's combo before that quarter's query is built, so one quarter's
        ' choice never carries into the next.
        Dim boolRevised As Boolean
        ' Holds each quarter's grouped query in turn and, at the end, the delete statement, so its
        ' text is only valid until the next quarter overwrites it.
        Dim strSQL As String
        ' Kept apart from strSQL because strSQL is overwritten by every quarter, while this text
        ' is needed unchanged at the end to save the rows.
        Dim strSelectSQL As String
        ' Reassigned for each reader row that passes the deposit-date test. A row only reaches the
        ' table once Rows.Add is called on it.
        Dim oRow As DataRow
        Dim strMode As String = ""
        ' Escaped copies go only into SQL text. The DataRow fields below take the raw values,
        ' since those are written through the data set rather than spliced into a statement.
        Dim strPANSql As String = SqlText(strPAN)
        ' The stored name is trimmed before comparing but this one is not, so the caller must pass
        ' it already trimmed or no rows match.
        Dim strEmployeeNameSql As String = SqlText(strEmployeeName)
        ' The certificate number is spliced into the annexure select and delete filters only. The
        ' quarter queries do not filter on it at all.
        Dim strCertNoSql As String = SqlText(strCertNo)
        ' Only the first four characters are stored and matched, so "2025-26" becomes "2025".
        Dim strAYSql As String = SqlText(Strings.Left(txtAY.Text, 4))
        ' Clearing this certificate's rows first makes each import a full replacement, so running
        ' it twice leaves one set of rows, not two. The delete runs only after every quarter has been read.
        ' If no quarter table exists, the certificate ends up with no annexure rows at all.
        ' This uses the same filter as the delete. The loaded rows are cleared so the table is
        ' empty but still carries the column layout. UpdateDataSet at the end is given this same
        ' text, so the delete filter and this filter must stay in step.
        strSelectSQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='16-24Q' And CertificateNo='" & strCertNoSql & "'"
        Dim oTable As DataTable = GetTable(strSelectSQL)
        ' DataTable.Clear removes the loaded rows outright instead of marking them Deleted. So
        ' UpdateDataSet never deletes anything by itself, and the explicit Delete near the end is
        ' what clears the old rows.
        oTable.Clear()
        ' Reused for every quarter and reassigned before each use.
        Dim strChallan, strTDS As String
        'Q1
        strChallan = ""
        ' The 24Q quarter forms save their rows in the year's table (by Quarter, tagged to a challan of
        ' TDS_ComputationChallan by TagedChallanID): each quarter reads them under the names used below.
        Dim strYearTable As String = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' Opens a derived table whose Where clause is left unfinished after Quarter=' so each
        ' quarter can close it. For example, appending Q1') gives Where Quarter='Q1'). The aliases
        ' rename TagedChallanID to ChallanNo and TotalTDS to TotalTDSDeposited so the quarter
        ' queries can use those names. The year table name is wrapped in backticks for MySQL and
        ' brackets for SQL Server, so the combined name is read as one identifier whatever the
        ' year text holds.
        Dim strSaved As String = "(Select AssesseeNo, ReturnType, UpdationMode, EmployeeName, PAN, TagedChallanID As ChallanNo, TotalTDS As TotalTDSDeposited From " & IIf(blnIsMySql, "`" & strYearTable & "`", "[" & strYearTable & "]") & " Where Quarter='"
        ' The challan side is not filtered by quarter, so every quarter joins against the
        ' assessee's whole challan list. ChallanID is renamed SrNo, which is what the deductee's
        ' ChallanNo is matched to, and ModeOfDeposite becomes Mode for the filter.
        Dim strSavedChallan As String = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode, DateOfDeposit, ChallanNo, ModeOfDeposite As Mode From TDS_ComputationChallan) C"
        strTDS = ""
        ' Only the exact text "Revised" selects revised rows. Any other text, including blank,
        ' reads the Original return.
        If cboQ1.Text = "Revised" Then
            boolRevised = True
        Else
            boolRevised = False
        End If
        ' The same challan text is used for every quarter. Only strTDS changes between quarters.
        strChallan = strSavedChallan
        ' Closes the Where clause opened in strSaved, so A reads only rows whose Quarter is
        ' exactly Q1.
        strTDS = strSaved & "Q1')"
        ' Only the deductee table's existence decides whether this quarter is read. When it is
        ' absent, the quarter adds no rows and raises no error.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then
            ' The placeholder values and a blank PAN cannot identify the employee, so matching
            ' falls back to the stored name. Only this test trims and uppercases the input. The
            ' query compares the PAN as passed against the trimmed stored PAN, so a PAN with
            ' surrounding spaces finds nothing.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The SQL Server and MySQL texts differ only in Isnull versus Ifnull. A change to
                ' one must be mirrored in the other, and in all four quarters.
                If blnIsMySql = False Then
                    ' Deductee rows marked 'Delete' in UpdationMode are left out. A null
                    ' UpdationMode counts as not deleted because it is turned into '' first.
                    strSQL = "Select A.ChallanNo as CNO , "
                    ' Deductee amounts are summed per challan. For example, two lines of 1500 and
                    ' 2500 on the same challan give one row of 4000.
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    ' A is the deductee side and must be on the left of the join. This is why
                    ' deductee amounts without a matching challan still come back, with null
                    ' challan columns.
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    ' The left join also keeps deducted amounts whose challan is missing or whose
                    ' Mode falls outside the filter. Those rows come back with a null
                    ' DateOfDeposit and are dropped when read. A.ChallanNo is matched to the
                    ' challan's SrNo, while B.ChallanNo is the value later saved as ChallanSrNo.
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' Same statement as the SQL Server one above except that Ifnull replaces
                    ' Isnull in the Mode and UpdationMode tests.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                ' PAN branch for SQL Server. It differs from the name branch only in its last
                ' filter, which matches the trimmed stored PAN against the escaped PAN.
                If blnIsMySql = False Then
                    strSQL = "Select A.ChallanNo as CNO , "
                    ' The group keeps one row per deductee challan number and challan details. For
                    ' example, deductee lines tagged to challans 3 and 5, where only 3 passes the
                    ' challan filter, give two rows; the row for 5 has a null DateOfDeposit and is
                    ' dropped by the reader loop.
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    ' The Mode filter keeps challans whose Mode starts with C in any case, such as
                    ' Cash or cheque, and those with a null or empty Mode. A Mode such as Online
                    ' is excluded, and deductee amounts on such challans are then treated as
                    ' having no challan.
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL form of the PAN query. Keep it in step with the SQL Server form above.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If
            ' Both branches build identical rows; only the reader type and the helper that opens
            ' it differ.
            If blnIsMySql = False Then
                ' GetReader runs the text on the SQL Server connection and returns an open reader
                ' that must be closed before the next quarter.
                Dim oSQLReader As SqlDataReader = GetReader(strSQL)
                ' When the query returns nothing, the quarter adds no rows and the loop is
                ' skipped.
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' A row with no deposit date is one with no qualifying challan from the
                        ' join. Skipping it keeps amounts without challan details out of the
                        ' annexure.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            ' NewRow gives a row with the table's columns but does not attach it.
                            ' Rows.Add below does that.
                            oRow = oTable.NewRow
                            ' Val gives 0 for text that is not a number.
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            ' Must give the same four characters as strAYSql, or the rows saved
                            ' here will not be found by the next import's delete.
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            ' A null sum becomes 0 rather than failing the insert.
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            ' A challan without a BSR code still gets a row, stored with an empty
                            ' code.
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            ' ChallanSrNo takes B.ChallanNo, the challan's own number. The
                            ' deductee-side CNO column is selected but not stored.
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            ' The test above guarantees a date here, so the stored value is the
                            ' challan's DateOfDeposit as returned by the reader.
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            ' Left blank on import.
                            oRow("BookingStatus") = ""   'BookingStatus
                            ' This is the raw certificate number, not the escaped copy. It must
                            ' equal what the delete and select match on, or a later import will
                            ' not remove these rows.
                            oRow("CertificateNo") = strCertNo
                            ' This is the same literal as in the delete and select. Changing one
                            ' without the others leaves old rows behind on re-import.
                            oRow("FormType") = "16-24Q"
                            ' The PAN is stored exactly as passed, including placeholder values or
                            ' blank, even when the rows were matched by name.
                            oRow("DeducteePAN") = strPAN
                            ' Rows from all four quarters build up in this one table. A challan
                            ' tagged in both Q1 and Q2 therefore yields two rows, each with that
                            ' quarter's own sum.
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before the next quarter opens its own reader.
                oSQLReader.Close()
            Else
                ' GetReaderMysql plays the same role as GetReader for the MySQL connection. The
                ' row-building code below repeats the SQL Server loop and must be changed with it.
                Dim oSQLReader As MySqlDataReader = GetReaderMysql(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' Same deposit-date test as the SQL Server loop: rows from deductee
                        ' amounts without a qualifying challan are skipped.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            ' Raw certificate number, matching the SQL Server loop and the delete
                            ' filter.
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before Q2 opens its own reader on the same helper.
                oSQLReader.Close()
            End If
        End If
            'Q2
            If cboQ2.Text = "Revised" Then
                ' Q2 reads its own combo, so Q1 can use the Original return while Q2 uses the
                ' Revised one.
                boolRevised = True
            Else
                boolRevised = False
            End If
            strChallan = strSavedChallan
            ' Same prefix as Q1, closed with Q2 so only second-quarter deductee rows are read.
            strTDS = strSaved & "Q2')"
        ' The year table check runs again for each quarter against the same name.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then
            ' For example, a PAN passed as " panapplied " trims and uppercases to PANAPPLIED, so
            ' this quarter matches by employee name instead.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Name-matched SQL Server query for Q2. Its text is identical to Q1's apart
                    ' from the quarter already built into strTDS.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL name query for Q2, using Ifnull in place of Isnull.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                ' PAN-matched queries for Q2 follow. The PAN must match the trimmed stored value
                ' exactly.
                If blnIsMySql = False Then
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL PAN query for Q2.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If
            ' Reading for Q2 uses the same two-branch pattern as Q1. The rows go into the same
            ' oTable, after Q1's rows.
            If blnIsMySql = False Then
                Dim oSQLReader As SqlDataReader = GetReader(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' Q2 rows without a deposit date are skipped the same way as in Q1.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            ' Must be the raw certificate number, the same as in the other
                            ' quarters, so all four quarters' rows fall under one delete filter.
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closing here frees the connection for the Q3 reader.
                oSQLReader.Close()
            Else
                ' MySQL reader for Q2, mirroring the SQL Server loop above.
                Dim oSQLReader As MySqlDataReader = GetReaderMysql(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' Same deposit-date test as every other loop in this method.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before the Q3 query is built.
                oSQLReader.Close()
            End If
        End If
            'Q3
            If cboQ3.Text = "Revised" Then
                ' The Q3 combo alone decides which return type Q3 reads.
                boolRevised = True
            Else
                boolRevised = False
            End If
            strChallan = strSavedChallan
            ' The prefix is closed with Q3 so only third-quarter rows are read.
            strTDS = strSaved & "Q3')"
        ' If the year table does not exist, Q3 is skipped with no rows and no error, as in the
        ' other quarters.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then
            ' The same placeholder test as Q1 and Q2, so every quarter for one employee uses the
            ' same matching rule.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Name-matched SQL Server query for Q3.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL name query for Q3.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                If blnIsMySql = False Then
                    ' PAN-matched SQL Server query for Q3.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL PAN query for Q3.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If
            ' The Q3 rows are appended after the Q1 and Q2 rows already in oTable.
            If blnIsMySql = False Then
                Dim oSQLReader As SqlDataReader = GetReader(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' Deductee amounts with no qualifying challan in Q3 are left out here.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before the Q4 reader opens.
                oSQLReader.Close()
            Else
                ' MySQL reader for Q3.
                Dim oSQLReader As MySqlDataReader = GetReaderMysql(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before the Q4 query is built.
                oSQLReader.Close()
            End If
        End If
            'Q4
            If cboQ4.Text = "Revised" Then
                ' Q4 takes its return type from cboQ4, independently of the other quarters.
                boolRevised = True
            Else
                boolRevised = False
            End If
            strChallan = strSavedChallan
            ' The prefix is closed with Q4 so only fourth-quarter rows are read.
            strTDS = strSaved & "Q4')"
        ' The last existence check. If it fails, the rows from Q1 to Q3 are still saved below.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then
            ' The placeholder test for Q4, the same as in the earlier quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Name-matched SQL Server query for Q4.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL name query for Q4.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                If blnIsMySql = False Then
                    ' PAN-matched SQL Server query for Q4.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Isnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL PAN query for Q4.
                    strSQL = "Select A.ChallanNo as CNO , "
                    strSQL = strSQL & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited "
                    strSQL = strSQL & " From " & strTDS & " A Left Join "
                    strSQL = strSQL & " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo " _
                                      & " From " & strChallan & " " _
                                       & "Where AssesseeNo =" & lblAssesseeNo.Text _
                                       & " And ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' " _
                                        & "  AND ( Upper(Left(Ifnull(Mode,''),1)) = 'C' or Mode IS NULL Or Upper(Mode) = '' )) B " _
                                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                                       & " And A.ChallanNo = B.SrNo Where A.AssesseeNo =" & lblAssesseeNo.Text _
                                        & " And A.ReturnType = '" & IIf(boolRevised, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' " _
                                          & " Group By A.ChallanNo , " _
                                           & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If
            ' The last read. After it, oTable holds every dated challan row from all four
            ' quarters.
            If blnIsMySql = False Then
                Dim oSQLReader As SqlDataReader = GetReader(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        ' Q4 rows without a deposit date are skipped like all the others.
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            ' After this add, the table holds the full set of new rows that
                            ' UpdateDataSet will insert.
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' The Q4 reader is closed before the delete and save run on the connection.
                oSQLReader.Close()
            Else
                ' MySQL reader for Q4.
                Dim oSQLReader As MySqlDataReader = GetReaderMysql(strSQL)
                If oSQLReader.HasRows Then
                    Do While oSQLReader.Read
                        If IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit")) <> "" Then
                            oRow = oTable.NewRow
                            oRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                            oRow("AY") = Strings.Left(txtAY.Text, 4)
                            oRow("TaxDeposited") = Val(IIf(IsDBNull(oSQLReader("TotalTaxDeposited")), 0, oSQLReader("TotalTaxDeposited")))
                            oRow("BankBranchBSRCode") = IIf(IsDBNull(oSQLReader("BSRCode")), "", oSQLReader("BSRCode"))
                            oRow("ChallanSrNo") = IIf(IsDBNull(oSQLReader("ChallanNo")), "", oSQLReader("ChallanNo"))
                            oRow("TaxDepositedDate") = IIf(IsDBNull(oSQLReader("DateOfDeposit")), "", oSQLReader("DateOfDeposit"))
                            oRow("BookingStatus") = ""   'BookingStatus
                            oRow("CertificateNo") = strCertNo
                            oRow("FormType") = "16-24Q"
                            oRow("DeducteePAN") = strPAN
                            oTable.Rows.Add(oRow)
                        End If
                    Loop
                End If
                ' Closed before the delete and save below.
                oSQLReader.Close()
            End If
        End If
        ' All quarters are written here in one call. An error anywhere above jumps to L1 and skips
        ' the delete and this line, so the existing annexure rows are kept.
        strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='" & "16-24Q" & "' And CertificateNo='" & strCertNoSql & "'"
        ' The delete must run before the save. Otherwise the rows just inserted would match the
        ' filter and be removed.
        RunSql(strSQL)
        ' Given the original select text and the cleared table, so only the rows added by the
        ' quarter loops are written, as inserts.
        UpdateDataSet(strSelectSQL, oTable)
L0:
        ' Keeps the normal path from falling through into the error handler below.
        Exit Sub
' Target of On Error GoTo L1 at the top. Any error in a query, reader or save lands here.
L1:
        ' The error is shown and raised again, so the caller does not report a success.
        MsgBox("Error at frmForm16 : ImportAnnexureII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Raises the same number, source and description again, so the caller's own handler sees
        ' the original error after the message box closes.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a quoted SQL literal on the active back end. It does not
    ''' apply to table names or unquoted numbers.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        ' Null and empty both give "", so callers can pass either without a check.
        If String.IsNullOrEmpty(strValue) Then Return ""
        ' MySQL's default string rules also give the backslash a meaning, which doubling quotes
        ' alone does not handle.
        If blnIsMySql Then Return MySqlHelper.EscapeString(strValue)
        ' For SQL Server each single quote is doubled, so it's becomes it''s.
        Return Replace(strValue, "'", "''")
    End Function

End Class
