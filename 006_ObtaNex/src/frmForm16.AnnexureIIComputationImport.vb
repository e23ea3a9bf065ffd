' Rebuilds one certificate's Annexure II tax-deposit rows from the salary transactions stored for
' the chosen financial year. ImportAnnexureIIComputation first deletes the certificate's stored
' rows and then runs an empty select on the same table to get a template. It runs one grouped
' query per quarter, Q1 to Q4, and copies each dated challan group into that template. Each
' quarter's return type comes from its own combo, the SQL dialect and reader type from blnIsMySql,
' and the transaction table from frmAssesseeIndex.cboFY. With Option Strict Off, the Object values
' from IIf and the readers are compared and assigned without explicit casts.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports HtmlAgilityPack
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports System.Runtime.InteropServices

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the Annexure II deposit rows of one certificate. It clears the stored rows, then
    ''' for Q1 to Q4 sums the withheld tax per tagged challan and saves the result in one call.
    ''' Whether employee rows are matched by PAN or by name depends on strPAN.
    ''' </summary>
    Private Sub ImportAnnexureIIComputation _
        (ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)

        ' Any runtime error jumps to L1, shows a message and leaves the method. The delete below
        ' runs first, so an error after it leaves this certificate with its stored rows removed
        ' and none written back.
        On Error GoTo L1

        ' Set again at the start of each quarter from that quarter's combo, and read only while
        ' that quarter's SQL text is built. Any combo text other than "Revised", empty included,
        ' makes the quarter read Original rows.
        Dim blnRevised As Boolean

        ' Keeps the template select text after strSql is reused for the quarter queries, so
        ' UpdateDataSet gets the text that matches the table's columns.
        Dim strTable As String = ""
        ' Reused in turn for the delete, the template select and each quarter's query. Each step
        ' uses only the text assigned just before it.
        Dim strSql As String = ""
        ' This empty table is replaced by the one GetTable returns before any row is added, so its
        ' own schema never matters.
        Dim dtAnnexureIITDSD As DataTable = New DataTable
        ' One variable serves every new row. Each NewRow call gives a fresh row, so reassigning it
        ' does not change rows already added to the table.
        Dim drAnnexureIITDSD As DataRow

        ' The delete runs before anything is read, so every row saved at the end comes from this
        ' run alone. Its filters (AssesseeNo, four-character AY, FormType '16-Corporate',
        ' CertificateNo) must stay equal to the values written into each new row. Otherwise the
        ' next run will not clear what this run saves, and rows will pile up. lblAssesseeNo.Text
        ' goes in unquoted, so it must hold a plain number.
        strSql = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where " _
            & "AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) _
            & "' And FormType='16-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Called once, before the delete. No later call in this method repeats it, so the template
        ' read and all four quarter reads follow without another check.
        CheckDatabaseConnection()
        ' Nothing is read back from this statement. The method goes on whether zero or many rows
        ' were removed.
        RunSql(strSql)

        ' The matching rows were just deleted, so this select returns no rows. It only gives the
        ' DataTable the stored table's columns, so NewRow below has AssesseeNo, AY, TaxDeposited
        ' and the rest.
        strSql = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 Where " _
          & "AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) _
          & "' And FormType='16-Corporate' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' Because the filter matches the rows just deleted, the result is an empty table that
        ' carries the stored table's column set and types.
        dtAnnexureIITDSD = GetTable(strSql)
        ' strSql is overwritten by the first quarter query a few lines down, so the template text
        ' has to be copied here.
        strTable = strSql

        ' The challan table name is fixed. Only the transaction table changes with the year.
        Dim str_Computation_Challan As String = ""
        ' Built from the combo text as is. An empty combo gives a name ending in the underscore,
        ' which then only works if CheckTableExist finds such a table.
        Dim str_Salary_TDSTransaction As String = ""

        ' Both the challan subquery and the outer filter narrow this shared table by AssesseeNo
        ' and ReturnType, so other assessees' challans never join.
        str_Computation_Challan = "TDS_ComputationChallan"
        ' The salary transaction table is chosen by the financial year picked on frmAssesseeIndex,
        ' so each year has its own table. The challan table is shared, and rows are told apart by
        ' AssesseeNo and ReturnType.
        str_Salary_TDSTransaction = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text & ""

        ' When the year's transaction table does not exist, no quarter is read. The earlier delete
        ' still stands, so the certificate ends up with no Annexure II rows.
        If CheckTableExist(str_Salary_TDSTransaction) = True Then

            'Q1 Data
            If cboQ1.Text = "Revised" Then
                ' Revised makes both the challan subquery and the transaction filter use
                ' ReturnType 'Revised', so a revised quarter never pairs its transactions with
                ' original challans.
                blnRevised = True
            Else
                ' Original is the fallback for every other combo value.
                blnRevised = False
            End If

            ' The three placeholder PAN values, and an empty PAN, cannot identify an employee, so
            ' those rows are matched on the trimmed EmployeeName instead. The test trims and
            ' upper-cases strPAN, so "panapplied " also counts. strEmployeeName itself is compared
            ' as passed and is not trimmed here, so it must already be trimmed to match.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The provider branches differ only in the null function: Isnull for SQL Server,
                ' Ifnull for MySQL. Keep the two query texts otherwise identical, or the same data
                ' gives different annexures depending on the database.
                If blnIsMySql = False Then
                    ' The left join keeps every transaction row even when its TagedChallanID has
                    ' no qualifying challan. Such groups come back with null BSRCode,
                    ' DateOfDeposit and ChallanNo, and the date check drops them when read. A
                    ' challan qualifies only if its ModeOfDeposite is null, empty or starts with C
                    ' in either case, and both sides must carry the same ReturnType. Transactions
                    ' whose UpdationMode is 'Delete' are left out, while a null UpdationMode is
                    ' kept.
                    strSql = "Select A.TagedChallanID as CNO , " _
                        & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                        & " From " & str_Salary_TDSTransaction & " A Left Join " _
                        & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                        & "ChallanNo " _
                        & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                        & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                        & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                        & " And A.TagedChallanID = B.ChallanID Where " _
                        & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                        & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                        & " Group By A.TagedChallanID , " _
                        & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the MySQL form of the query above. Only Ifnull replaces Isnull.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            Else
                ' A real PAN is matched on the trimmed PAN column instead of the name. The rest of
                ' the query is the same as the name-matched form.
                If blnIsMySql = False Then
                    ' Grouping by TagedChallanID gives one row per challan, with TotalTDS summed
                    ' over all of this employee's transactions for the quarter. For example, three
                    ' Q2 rows tagged to challan 7 with 1000, 1500 and 500 give one row with
                    ' TotalTaxDeposited 3000.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' The MySQL form of the PAN-matched Q1 query. Only Ifnull differs from the SQL
                    ' Server text above it.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' The reader type follows the same blnIsMySql flag that chose the query text. A SQL
            ' Server query must not reach the MySQL reader, or the reverse.
            If blnIsMySql = False Then
                ' Declared inside the branch, so the SQL Server and MySQL readers never share a
                ' variable. Each quarter declares its own.
                Dim rsTaxDetails As SqlDataReader
                ' GetReader runs the SQL Server form of the query. The loop below reads it forward
                ' only, once.
                rsTaxDetails = GetReader(strSql)

                ' Read returns False once the groups run out. A quarter with no matching
                ' transactions adds nothing and goes straight to Close.
                While rsTaxDetails.Read

                    ' Rows without a deposit date are skipped. These include every group whose
                    ' challan failed the join, so tax tagged to a non-qualifying or unknown
                    ' challan never reaches the annexure.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        ' NewRow gives a row with the template's columns that is not yet part of
                        ' the table. It only counts once Rows.Add runs.
                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        ' Val turns the label text into a number. Non-numeric text becomes 0,
                        ' which would no longer match the unquoted value used in the delete.
                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        ' The AY is stored as the first four characters of the year text, the same
                        ' cut the delete filter uses. If txtAY is shorter than four characters,
                        ' the whole text is used.
                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' A null sum is stored as 0. It can only occur when every summed TotalTDS
                        ' is null.
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        ' B's columns all come from one challan row, so a row that passed the date
                        ' check has joined a challan. An empty BSR code here means that challan
                        ' has none stored.
                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        ' Same reasoning as the BSR code. An empty ChallanSrNo means the joined
                        ' challan row holds a null ChallanNo.
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        ' Null dates never get this far, so the stored value is always the deposit
                        ' date as returned by the query.
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        ' BookingStatus always starts empty for rebuilt rows.
                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        ' Stored as passed, so it equals what the delete compared. A certificate
                        ' number A'1 is sent as 'A''1' in the SQL text, which the database reads
                        ' back as A'1.
                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        ' This literal must equal the FormType in the delete filter. A different
                        ' value would leave these rows untouched by the next rebuild.
                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        ' The PAN is stored as passed, placeholder values included. CertificateNo
                        ' is stored unescaped because the DataRow is not SQL text.
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' Only after Add does the row belong to the table. UpdateDataSet then
                        ' receives it with the rest.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If

                End While

                ' Each quarter's reader is closed before the next quarter's query is run.
                rsTaxDetails.Close()
            Else
                ' Mirrors the SQL Server reader block line for line. A change to one of the eight
                ' reader blocks (four quarters, two providers) has to be made in all of them.
                Dim rsTaxDetails As MySqlDataReader
                ' GetReaderMysql must get the Ifnull form built above. The Isnull form is the SQL
                ' Server text.
                rsTaxDetails = GetReaderMysql(strSql)

                ' The same forward-only read as the SQL Server loop. One pass yields one row per
                ' challan group.
                While rsTaxDetails.Read

                    ' Worked example for one quarter: challan 3 with 2000 and 1000, challan 5 with
                    ' 4000, and challan 9 failing the join with 500 give three groups. Challan 9
                    ' has a null date and is skipped, so two rows are added, 3000 and 4000.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        ' A fresh row for each kept group, so two groups never share a DataRow.
                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        ' Val returns a Double. A label reading 42 stores 42 here, the same number
                        ' the delete compared unquoted.
                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        ' Repeated per row, so changing txtAY while the method runs is not a
                        ' concern. Each row takes the text as read at that moment.
                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' IIf is a function, so both of its arguments are always evaluated.
                        ' Reading a null column gives DBNull.Value without an error, so neither
                        ' branch fails.
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        ' Empty text, not null, is stored when the challan has no BSR code, so
                        ' readers of the table see "" rather than DBNull.
                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        ' As with the BSR code, a null ChallanNo becomes an empty string.
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        ' Takes the value just checked as non-null in the condition above.
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        ' Set on every new row, so no status carries over from the deleted rows.
                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        ' The same raw value the SQL Server block stores, so both providers
                        ' produce identical keys.
                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        ' Kept identical to the delete filter here too. A mismatch in either
                        ' provider block leaves rows that later rebuilds miss.
                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        ' Whatever text decided the match branch is stored. In the name-matched
                        ' case this is the placeholder or an empty string.
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' Rows from Q1 are added to the same table that later quarters extend.
                        ' Nothing separates quarters in the table except the data itself.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If

                End While

                ' Closing here frees the reader before the Q2 query is sent.
                rsTaxDetails.Close()
            End If


            'Q2 Data
            If cboQ2.Text = "Revised" Then
                ' Q2's return type is independent of Q1's, so one certificate can combine an
                ' Original Q1 with a Revised Q2.
                blnRevised = True
            Else
                ' Resets the flag so a Revised Q1 does not carry into Q2.
                blnRevised = False
            End If

            ' strPAN does not change between quarters, so this test picks the same branch for all
            ' four quarters.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The provider split inside each match branch gives four query texts per quarter,
                ' sixteen in all.
                If blnIsMySql = False Then
                    ' Differs from the Q1 name-matched query only in Quarter='Q2' and a trailing
                    ' space.
                    strSql = "Select A.TagedChallanID as CNO , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                       & " From " & str_Salary_TDSTransaction & " A Left Join " _
                       & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                       & "ChallanNo " _
                       & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                       & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                       & " And A.TagedChallanID = B.ChallanID Where " _
                       & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                       & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                       & " Group By A.TagedChallanID , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The MySQL Q2 name-matched form. Only Ifnull in place of Isnull.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            Else
                ' The PAN-matched Q2 pair follows the same provider split as Q1.
                If blnIsMySql = False Then
                    ' The same query as the Q1 PAN form, with Quarter='Q2'.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The MySQL Q2 PAN form. Keep it in step with the SQL Server text above.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If

            ' Q2 reads through the same provider flag. The reader declared here is separate from
            ' Q1's.
            If blnIsMySql = False Then
                Dim rsTaxDetails As SqlDataReader
                ' Runs the Q2 text just built. strSql still holds it because nothing has
                ' reassigned it since.
                rsTaxDetails = GetReader(strSql)
                ' Each row read here is one Q2 challan group.
                While rsTaxDetails.Read

                    ' The same date test as Q1, so Q2 groups without a qualifying challan are
                    ' dropped too.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        ' Q2 rows go into the same table as Q1's rows. A challan tagged in both
                        ' quarters gives one row per quarter, not a merged row.
                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' Worked example: three Q2 transactions of 1200.50, 800 and 1000 on one
                        ' challan sum to 3000.50, and Val stores the Double 3000.5.
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' Adds the Q2 row after the Q1 rows already in the table.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Closed before Q3's query runs.
                rsTaxDetails.Close()
            Else
                Dim rsTaxDetails As MySqlDataReader
                rsTaxDetails = GetReaderMysql(strSql)
                ' MySQL Q2 groups read the same way as the SQL Server ones.
                While rsTaxDetails.Read

                    ' Null dates drop groups here exactly as in the SQL Server block.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' The MySQL Q2 row joins the shared table.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Frees the MySQL reader before Q3.
                rsTaxDetails.Close()
            End If

            'Q3 Data
            If cboQ3.Text = "Revised" Then
                ' Q3 takes its return type from cboQ3 only.
                blnRevised = True
            Else
                ' Any other cboQ3 text reads Original rows.
                blnRevised = False
            End If

            ' The same placeholder test as the earlier quarters, with the same outcome.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' The Q3 name-matched SQL Server query. Only the Quarter literal sets it
                    ' apart.
                    strSql = "Select A.TagedChallanID as CNO , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                       & " From " & str_Salary_TDSTransaction & " A Left Join " _
                       & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                       & "ChallanNo " _
                       & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                       & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                       & " And A.TagedChallanID = B.ChallanID Where " _
                       & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                       & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                       & " Group By A.TagedChallanID , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The MySQL Q3 name-matched form.
                    strSql = "Select A.TagedChallanID as CNO , " _
                     & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                     & " From " & str_Salary_TDSTransaction & " A Left Join " _
                     & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                     & "ChallanNo " _
                     & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                     & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                     & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                     & " And A.TagedChallanID = B.ChallanID Where " _
                     & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                     & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                     & " Group By A.TagedChallanID , " _
                     & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                ' The PAN branch for Q3, split by provider as before.
                If blnIsMySql = False Then
                    ' The Q3 PAN form for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                       & " From " & str_Salary_TDSTransaction & " A Left Join " _
                       & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                       & "ChallanNo " _
                       & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                       & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                       & " And A.TagedChallanID = B.ChallanID Where " _
                       & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                       & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                       & " Group By A.TagedChallanID , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The Q3 PAN form for MySQL.
                    strSql = "Select A.TagedChallanID as CNO , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                       & " From " & str_Salary_TDSTransaction & " A Left Join " _
                       & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                       & "ChallanNo " _
                       & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                       & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                       & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                       & " And A.TagedChallanID = B.ChallanID Where " _
                       & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                       & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                       & " Group By A.TagedChallanID , " _
                       & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If

            ' Q3 reads through the provider flag as in Q1 and Q2.
            If blnIsMySql = False Then
                Dim rsTaxDetails As SqlDataReader
                rsTaxDetails = GetReader(strSql)
                While rsTaxDetails.Read

                    ' Q3 groups with no deposit date are left out.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' A group whose TotalTDS values are all null is stored with TaxDeposited
                        ' 0, not skipped, as long as its challan has a date.
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' Adds the Q3 row to the shared table.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Closed before Q4's query runs.
                rsTaxDetails.Close()
            Else
                Dim rsTaxDetails As MySqlDataReader
                rsTaxDetails = GetReaderMysql(strSql)
                ' The MySQL Q3 read loop.
                While rsTaxDetails.Read

                    ' Null-date filtering as in every other block.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()

                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' The MySQL Q3 row joins the shared table.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Frees the MySQL reader before Q4.
                rsTaxDetails.Close()
            End If

            'Q4 Data
            If cboQ4.Text = "Revised" Then
                ' Q4 takes its return type from cboQ4 only.
                blnRevised = True
            Else
                ' Any other cboQ4 text reads Original rows.
                blnRevised = False
            End If

            ' The last of the four identical placeholder tests.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' The Q4 name-matched SQL Server query.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The MySQL Q4 name-matched form.
                    strSql = "Select A.TagedChallanID as CNO , " _
                     & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                     & " From " & str_Salary_TDSTransaction & " A Left Join " _
                     & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                     & "ChallanNo " _
                     & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                     & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                     & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                     & " And A.TagedChallanID = B.ChallanID Where " _
                     & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                     & " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "' " _
                     & " Group By A.TagedChallanID , " _
                     & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            Else
                ' The PAN branch for Q4.
                If blnIsMySql = False Then
                    ' The Q4 PAN form for SQL Server. If two qualifying challan rows share one
                    ' ChallanID, each transaction joins both, and each distinct BSRCode, date and
                    ' number pair gives its own row carrying the full sum.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' The Q4 PAN form for MySQL.
                    strSql = "Select A.TagedChallanID as CNO , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                      & " From " & str_Salary_TDSTransaction & " A Left Join " _
                      & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, " _
                      & "ChallanNo " _
                      & " From " & str_Computation_Challan & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "'  " _
                      & " AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " _
                      & " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType " _
                      & " And A.TagedChallanID = B.ChallanID Where " _
                      & "A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevised = True, "Revised", "Original") & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " _
                      & " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "' " _
                      & " Group By A.TagedChallanID , " _
                      & " B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If
            End If

            ' The last quarter's read. After it, the table holds every kept group from Q1 to Q4.
            If blnIsMySql = False Then
                Dim rsTaxDetails As SqlDataReader
                rsTaxDetails = GetReader(strSql)
                ' Each row read here is one Q4 challan group.
                While rsTaxDetails.Read

                    ' Q4 groups without a date are dropped like the others.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()


                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' Val turns the summed Object into a Double. A null sum becomes 0 via the
                        ' IIf.
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' Adds the Q4 row, the last row added before the table is handed over.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Closes the final SQL Server reader before UpdateDataSet runs.
                rsTaxDetails.Close()
            Else
                Dim rsTaxDetails As MySqlDataReader
                rsTaxDetails = GetReaderMysql(strSql)
                ' The MySQL Q4 read loop.
                While rsTaxDetails.Read

                    ' The same null-date filter as the SQL Server Q4 block.
                    If IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit")) <> "" Then

                        drAnnexureIITDSD = dtAnnexureIITDSD.NewRow()


                        drAnnexureIITDSD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)

                        drAnnexureIITDSD.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        drAnnexureIITDSD.Item("TaxDeposited") = Val(IIf(IsDBNull(rsTaxDetails.Item("TotalTaxDeposited")) = True, 0, rsTaxDetails.Item("TotalTaxDeposited")))

                        drAnnexureIITDSD.Item("BankBranchBSRCode") = IIf(IsDBNull(rsTaxDetails.Item("BSRCode")) = True, "", rsTaxDetails.Item("BSRCode"))
                        drAnnexureIITDSD.Item("ChallanSrNo") = IIf(IsDBNull(rsTaxDetails.Item("ChallanNo")) = True, "", rsTaxDetails.Item("ChallanNo"))
                        drAnnexureIITDSD.Item("TaxDepositedDate") = IIf(IsDBNull(rsTaxDetails.Item("DateOfDeposit")) = True, "", rsTaxDetails.Item("DateOfDeposit"))

                        drAnnexureIITDSD.Item("BookingStatus") = ""

                        drAnnexureIITDSD.Item("CertificateNo") = strCertNo

                        drAnnexureIITDSD.Item("FormType") = "16-Corporate"
                        drAnnexureIITDSD.Item("DeducteePAN") = strPAN

                        ' The MySQL Q4 row joins the shared table.
                        dtAnnexureIITDSD.Rows.Add(drAnnexureIITDSD)
                    End If
                End While

                ' Closes the final MySQL reader before UpdateDataSet runs.
                rsTaxDetails.Close()
            End If


        End If

        ' Rows from all four quarters are handed over in one call, only after the last quarter is
        ' read. If the transaction table was missing, the row set is empty.
        UpdateDataSet(strTable, dtAnnexureIITDSD)

' The normal path falls through to this label after UpdateDataSet, and the error handler resumes
' here too, so both paths leave through the same Exit Sub.
L0:
     ' Keeps normal completion from running on into the error handler below.
     Exit Sub
' Reached only through On Error GoTo L1, from any failing statement above, the delete included.
L1:
        ' Err.Description is shown to the user, and Resume L0 then ends the method normally. The
        ' caller gets no sign of the error.
        MsgBox("Error at frmForm16 : ImportAnnexureIIComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume, unlike GoTo, ends the error-handling state before jumping, so the method leaves
        ' through L0 with no active error.
        Resume L0

    End Sub
End Class
