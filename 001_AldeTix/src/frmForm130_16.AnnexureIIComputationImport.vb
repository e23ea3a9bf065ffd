' Builds the Annexure II tax-deposited rows of one employee's Form 16 certificate from that
' employee's salary TDS transactions, and writes them to TDS_TRACES_AnnexureII_TDS_Details_16 on
' SQL Server or MySQL, as blnIsMySql selects. ImportAnnexureIIComputation first loads an empty
' table shaped like the target. Then it takes quarters Q1 to Q4 in turn: each picks the Original
' or Revised return from its own combo box, sums the transactions per tagged challan, and appends
' one row per challan that has a deposit date. All four quarters add to the same in-memory table,
' so it ends up holding the whole year. The certificate's existing rows are deleted only after
' every query has been read, and the collected table is saved last. The assessee number,
' assessment year and financial year come from form controls and from frmAssesseeIndex, so these
' must be filled before the call.
Imports MySql.Data

Partial Public Class frmForm130_16
    Inherits Form

#Region "Challan For Employee For Annexure II -Tax Deposited"

    ''' <summary>
    ''' Takes the deductee PAN, the employee name and the certificate number. The PAN decides how
    ''' transactions are matched. The placeholders PANAPPLIED, PANNOTAVBL and PANINVALID, or an
    ''' empty PAN, make every quarter match by employee name. Any other PAN makes every quarter
    ''' match on the PAN column. The certificate number and PAN are stored in each row exactly as
    ''' passed; only their copies used inside SQL text are quote-escaped.
    ''' </summary>
    Private Sub ImportAnnexureIIComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        ' Any runtime error in the body jumps to L1, which reports it and leaves the method. This
        ' includes errors inside GetTable, the readers, RunSql and UpdateDataSet.
        On Error GoTo L1
        ' Set again for each quarter from that quarter's combo box. The one value fills ReturnType
        ' both for the transactions and for the challans they are joined to, so a single quarter
        ' never pairs Original transactions with Revised challans.
        Dim blnRevise As Boolean = False
        Dim strPrevRow As String = ""
        Dim dtChallan As New DataTable, dRowChallan As DataRow
        Dim strSQL As String = ""
        Dim strSQLChallan As String = ""
        ' Single quotes are doubled so that the value can sit inside a SQL string literal, for
        ' example AB'C becomes AB''C. The unescaped strCertNo is kept for the row values, which go
        ' through the DataTable and not through SQL text.
        Dim strSQLCertNo As String = Replace(strCertNo, "'", "''")
        ' Used only in the real-PAN queries; the placeholder branch never puts the PAN into SQL.
        Dim strSQLPAN As String = Replace(strPAN, "'", "''")
        ' Only the first four characters of txtAY take part in the filter. The same four
        ' characters fill the AY column of every new row, which keeps the stored rows inside the
        ' filter used by the select and the delete.
        Dim strSQLAY As String = Replace(Strings.Left(txtAY.Text, 4), "'", "''")
        ' The name is overwritten with its escaped form because below it is used only inside SQL
        ' text. It is compared with the trimmed EmployeeName column exactly as passed, so a name
        ' passed with surrounding spaces finds no rows.
        strEmployeeName = Replace(strEmployeeName, "'", "''")


        ' Existing annexure rows for this assessee, assessment year, form type and certificate are
        ' removed just before the save at the end. Running the import again therefore replaces the
        ' rows instead of adding duplicates. The select below uses exactly the same filter.

        ' The rows this select returns are cleared from the table at once, so it yields only the
        ' column layout that NewRow needs, and it is the select text that the save at the end
        ' pairs with this table.
        strSQL = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strSQLAY & "' And FormType='16New-Corporate' And CertificateNo='" & strSQLCertNo & "'"
        dtChallan = GetTable(strSQL)
        dtChallan.Clear()
        strSQLChallan = strSQL

        ' Challan master table, joined as B in every quarter's query. Its rows supply the BSR
        ' code, deposit date and challan number for each tagged challan ID.
        Dim strChallanTableName As String = "TDS_ComputationChallan"
        ' The transaction table is kept per financial year. Its name is formed by appending the
        ' year text selected in frmAssesseeIndex.cboFY.
        Dim strTableName As String = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' When that year's table does not exist, all four quarter queries are skipped and
        ' execution goes straight to the delete and save at the end.
        If CheckTableExist(strTableName) Then
            ' Only the text Revised selects revised returns; any other text, including an empty
            ' box, means Original.
            If cboQ1.Text = "Revised" Then
                blnRevise = True
            Else
                blnRevise = False
            End If

            ' The PAN is trimmed and upper-cased before the test, so a lower-case placeholder with
            ' spaces around it also counts. In that case the query filters on EmployeeName instead
            ' of PAN.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' SQL Server form of the query, with table names in square brackets and Isnull for
                ' null handling. The MySQL branch differs only in leaving the names bare and using
                ' Ifnull.
                If blnIsMySql = False Then
                    ' Groups this assessee's Q1 transactions of the chosen return type by
                    ' TagedChallanID and sums TotalTDS per challan. Transactions whose
                    ' UpdationMode is Delete are left out, while a null UpdationMode counts as
                    ' empty and is kept. B keeps only challans whose ModeOfDeposite starts with C
                    ' in any case, or is null or empty. Because the join is a left join,
                    ' transactions tagged to a challan missing from B, or not tagged at all, still
                    ' form a group, with null BSRCode, DateOfDeposit and ChallanNo. Example:
                    ' transactions of 1000 and 1500 tagged to challan 7 give one row, CNO 7,
                    ' TotalTaxDeposited 2500.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Must stay equal in logic to the SQL Server text above. A change to any
                    ' filter has to be made in both texts and in all four quarters, or the two
                    ' databases import different rows.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            Else

                ' Real-PAN case: same grouping and challan filter as the placeholder case, but
                ' transactions are matched on the trimmed PAN column against the escaped PAN as
                ' passed, so the employee name plays no part.
                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL twin of the real-PAN query, differing only in bare table names and
                    ' Ifnull.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            End If

            ' Both reader branches turn each result row into one annexure row in the same way.
            ' They differ only in the reader type and in the helper that opens it.
            If blnIsMySql = False Then
                Dim cmdReader As SqlClient.SqlDataReader
                ' GetReader receives the finished SQL text; the rows are then pulled one at a time
                ' by Read.
                cmdReader = GetReader(strSQL)

                ' Read returns False after the last row, so a quarter with no matching
                ' transactions adds no rows and does not stop the later quarters.
                While cmdReader.Read
                    ' A group whose challan was not found in B has a null DateOfDeposit; it
                    ' becomes an empty string here and is skipped, so its TDS is not reported. For
                    ' example, transactions tagged to a challan whose mode starts with a letter
                    ' other than C add nothing, and neither do untagged transactions.
                    If IIf(IsDBNull(cmdReader("DateOfDeposit")), "", cmdReader("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        ' Val reads the leading number of the label text, so "12" gives 12 and an
                        ' empty label gives 0.
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        ' The same four-character year used in the filters, stored unescaped
                        ' because it goes through the DataTable.
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        ' The summed TDS of the group. A null sum becomes 0 before Val converts
                        ' it, so TaxDeposited is always numeric.
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReader("TotalTaxDeposited")), 0, cmdReader("TotalTaxDeposited")))
                        ' Null challan fields are stored as empty strings instead of DBNull, here
                        ' and for the challan number below.
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReader("BSRCode")), "", cmdReader("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReader("ChallanNo")), "", cmdReader("ChallanNo"))
                        ' Never empty at this point, because groups without a deposit date were
                        ' skipped by the test above.
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReader("DateOfDeposit")), "", cmdReader("DateOfDeposit"))
                        ' Every imported row starts with an empty booking status.
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        ' The AssesseeNo, AY, FormType and CertificateNo of each new row match the
                        ' filter of the earlier select and of the delete. A later import of the
                        ' same certificate therefore removes exactly these rows.
                        dRowChallan("FormType") = "16New-Corporate"
                        ' The PAN is stored untrimmed as passed, so a placeholder such as
                        ' PANNOTAVBL is stored too.
                        dRowChallan("DeducteePAN") = strPAN

                        ' The row is only added to the in-memory table; nothing reaches the
                        ' database until UpdateDataSet at the end.
                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                ' Each quarter's reader is closed before the next quarter's query is opened.
                cmdReader.Close()
            Else
                Dim cmdReaderMysql As MySqlClient.MySqlDataReader
                ' The MySQL reader comes from GetReaderMysql. The loop body below mirrors the SQL
                ' Server loop field for field, so any change to a column must be made in both
                ' loops of every quarter.
                cmdReaderMysql = GetReaderMysql(strSQL)

                While cmdReaderMysql.Read
                    ' Same skip rule as the SQL Server loop: a group with no deposit date adds no
                    ' row.
                    If IIf(IsDBNull(cmdReaderMysql("DateOfDeposit")), "", cmdReaderMysql("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReaderMysql("TotalTaxDeposited")), 0, cmdReaderMysql("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReaderMysql("BSRCode")), "", cmdReaderMysql("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReaderMysql("ChallanNo")), "", cmdReaderMysql("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReaderMysql("DateOfDeposit")), "", cmdReaderMysql("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReaderMysql.Close()
            End If

            ' Q2 takes its return type on its own from cboQ2, so Q1 can read Original data while
            ' Q2 reads Revised data.
            If cboQ2.Text = "Revised" Then
                blnRevise = True
            Else
                blnRevise = False
            End If

            ' Same PAN test as for Q1. strPAN is never changed, so all four quarters take the same
            ' branch.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Q2 queries differ from the Q1 queries only in A.Quarter='Q2' and in the
                    ' return type taken from cboQ2.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            Else
                If blnIsMySql = False Then
                    ' Real-PAN query for Q2 on SQL Server.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If

            ' Q2 rows are appended after the Q1 rows without merging. A challan with transactions
            ' in both quarters therefore gives two rows, each with its own quarter's total.
            If blnIsMySql = False Then
                Dim cmdReader1 As SqlClient.SqlDataReader
                ' Opens the Q2 result; the Q1 reader was already closed.
                cmdReader1 = GetReader(strSQL)

                While cmdReader1.Read
                    ' Same deposit-date rule as Q1.
                    If IIf(IsDBNull(cmdReader1("DateOfDeposit")), "", cmdReader1("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReader1("TotalTaxDeposited")), 0, cmdReader1("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReader1("BSRCode")), "", cmdReader1("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReader1("ChallanNo")), "", cmdReader1("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReader1("DateOfDeposit")), "", cmdReader1("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                ' Closes the Q2 reader before Q3 is queried.
                cmdReader1.Close()
            Else
                Dim cmdReaderMysql1 As MySqlClient.MySqlDataReader
                cmdReaderMysql1 = GetReaderMysql(strSQL)

                While cmdReaderMysql1.Read
                    If IIf(IsDBNull(cmdReaderMysql1("DateOfDeposit")), "", cmdReaderMysql1("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReaderMysql1("TotalTaxDeposited")), 0, cmdReaderMysql1("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReaderMysql1("BSRCode")), "", cmdReaderMysql1("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReaderMysql1("ChallanNo")), "", cmdReaderMysql1("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReaderMysql1("DateOfDeposit")), "", cmdReaderMysql1("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReaderMysql1.Close()
            End If

            ' Q3 takes its return type from cboQ3, independently of the earlier quarters.
            If cboQ3.Text = "Revised" Then
                blnRevise = True
            Else
                blnRevise = False
            End If

            ' Same PAN test, and again the same branch as the earlier quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Q3 queries filter on A.Quarter='Q3'; the rest matches Q1.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            Else
                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            End If
            ' Q3 rows are appended after the Q1 and Q2 rows in the same table.
            If blnIsMySql = False Then
                Dim cmdReader2 As SqlClient.SqlDataReader
                cmdReader2 = GetReader(strSQL)

                While cmdReader2.Read
                    ' Same deposit-date rule as Q1.
                    If IIf(IsDBNull(cmdReader2("DateOfDeposit")), "", cmdReader2("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReader2("TotalTaxDeposited")), 0, cmdReader2("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReader2("BSRCode")), "", cmdReader2("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReader2("ChallanNo")), "", cmdReader2("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReader2("DateOfDeposit")), "", cmdReader2("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReader2.Close()
            Else
                Dim cmdReaderMysql2 As MySqlClient.MySqlDataReader
                cmdReaderMysql2 = GetReaderMysql(strSQL)

                While cmdReaderMysql2.Read
                    If IIf(IsDBNull(cmdReaderMysql2("DateOfDeposit")), "", cmdReaderMysql2("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReaderMysql2("TotalTaxDeposited")), 0, cmdReaderMysql2("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReaderMysql2("BSRCode")), "", cmdReaderMysql2("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReaderMysql2("ChallanNo")), "", cmdReaderMysql2("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReaderMysql2("DateOfDeposit")), "", cmdReaderMysql2("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReaderMysql2.Close()
            End If

            ' Q4 takes its return type from cboQ4; it is the last quarter read.
            If cboQ4.Text = "Revised" Then
                blnRevise = True
            Else
                blnRevise = False
            End If

            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Q4 queries filter on A.Quarter='Q4'; the rest matches Q1.
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeName & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            Else
                If blnIsMySql = False Then
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From [" & strTableName & "] A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From [" & strChallanTableName & "] Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    strSQL = "Select A.TagedChallanID as CNO , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strTableName & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallanTableName & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " &
                        " And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & strSQLPAN & "' " &
                        " Group By A.TagedChallanID , " &
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            End If
            ' After this loop the table holds the rows of all four quarters in order, Q1 first.
            If blnIsMySql = False Then
                Dim cmdReader3 As SqlClient.SqlDataReader
                cmdReader3 = GetReader(strSQL)

                While cmdReader3.Read
                    ' Same deposit-date rule as Q1.
                    If IIf(IsDBNull(cmdReader3("DateOfDeposit")), "", cmdReader3("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReader3("TotalTaxDeposited")), 0, cmdReader3("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReader3("BSRCode")), "", cmdReader3("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReader3("ChallanNo")), "", cmdReader3("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReader3("DateOfDeposit")), "", cmdReader3("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReader3.Close()
                If cmdReader3 IsNot Nothing Then
                    cmdReader3.Close()
                    cmdReader3 = Nothing
                End If

            Else
                Dim cmdReaderMysql3 As MySqlClient.MySqlDataReader
                cmdReaderMysql3 = GetReaderMysql(strSQL)

                While cmdReaderMysql3.Read
                    If IIf(IsDBNull(cmdReaderMysql3("DateOfDeposit")), "", cmdReaderMysql3("DateOfDeposit")) <> "" Then
                        dRowChallan = dtChallan.NewRow
                        dRowChallan("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dRowChallan("AY") = Strings.Left(txtAY.Text, 4)
                        dRowChallan("TaxDeposited") = Val(IIf(IsDBNull(cmdReaderMysql3("TotalTaxDeposited")), 0, cmdReaderMysql3("TotalTaxDeposited")))
                        dRowChallan("BankBranchBSRCode") = IIf(IsDBNull(cmdReaderMysql3("BSRCode")), "", cmdReaderMysql3("BSRCode"))
                        dRowChallan("ChallanSrNo") = IIf(IsDBNull(cmdReaderMysql3("ChallanNo")), "", cmdReaderMysql3("ChallanNo"))
                        dRowChallan("TaxDepositedDate") = IIf(IsDBNull(cmdReaderMysql3("DateOfDeposit")), "", cmdReaderMysql3("DateOfDeposit"))
                        dRowChallan("BookingStatus") = ""
                        dRowChallan("CertificateNo") = strCertNo
                        dRowChallan("FormType") = "16New-Corporate"
                        dRowChallan("DeducteePAN") = strPAN

                        dtChallan.Rows.Add(dRowChallan)
                    End If
                End While
                cmdReaderMysql3.Close()
                If cmdReaderMysql3 IsNot Nothing Then
                    cmdReaderMysql3.Close()
                    cmdReaderMysql3 = Nothing
                End If

            End If
        End If

        ' Only these steps store anything. The existing rows are deleted, then the rows added
        ' since GetTable are written using the select text saved earlier. When the salary table
        ' for the year does not exist, no rows were added, so the certificate is left with no
        ' annexure rows after the delete.
        strSQL = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strSQLAY & "' And FormType='16New-Corporate' And CertificateNo='" & strSQLCertNo & "'"
        ' RunSql and UpdateDataSet are separate calls. If the save fails after the delete has run,
        ' the handler at L1 reports the error, and the certificate keeps no annexure rows until
        ' the import is repeated. An error in any earlier step reaches L1 before the delete, so
        ' the stored rows stay unchanged.
        RunSql(strSQL)
        UpdateDataSet(strSQLChallan, dtChallan)

        ' Normal exit, so the error handler below does not run.
        Exit Sub
L0:

        Exit Sub
' Error handler: shows the method name and Err.Description in an information message box.
L1:
        MsgBox("Error at frmForm130_16 : ImportAnnexureIIComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume L0 clears the error state and leaves through the Exit Sub at L0. Callers get no
        ' exception, and the message box is the only sign of failure.
        Resume L0
    End Sub

#End Region

End Class
