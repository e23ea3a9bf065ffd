' Rebuilds the stored TDS_TRACES_AnnexureII_TDS_Details_16 rows for one certificate from the
' salary TDS transactions of quarters Q1 to Q4, with one row for each tagged challan in each
' quarter. ImportAnnexureII first loads the current rows only to get the table's columns, then
' empties them. For each quarter it reads Original or Revised from that quarter's combo box and
' builds a grouped query. The query uses SQL Server or MySQL syntax, chosen by blnIsMySql, and
' each result with a deposit date becomes a row in one shared DataTable. After all four quarters
' are read, the old rows for the same assessee, year, form type and certificate are deleted and
' the gathered rows go to UpdateDataSet with the original select. The order load, clear, fill,
' delete, write has to be kept.
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports MySql.Data.MySqlClient

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Collects the challan rows for one deductee and replaces that certificate's stored rows with
    ''' them. strPAN decides how transactions are matched. A real PAN is compared with the PAN
    ''' column, and a placeholder or blank PAN switches the match to strEmployeeName. strCertNo keys
    ''' both the stored rows and the rows written. The method also reads lblAssesseeNo, txtAY, cboQ1
    ''' to cboQ4 and frmAssesseeIndex.cboFY, so those controls must hold the intended values before
    ''' the call.
    ''' </summary>
    Private Sub ImportAnnexureII(strPAN As String, strEmployeeName As String, strCertNo As String)
        Dim strSql As String
        ' Only one of the two readers is used in a run, chosen by blnIsMySql. Both are declared up
        ' front so the error handler can close whichever one is open.
        Dim Chal As SqlDataReader
        Dim mychal As MySqlDataReader
        Dim rowMain As DataRow

        ' Any runtime error from here on jumps to ErrorHandler. The delete near the end therefore
        ' runs only if all four quarters were read without error.
        On Error GoTo ErrorHandler
        ' Set again at the start of each quarter, so each quarter can be Original or Revised on
        ' its own.
        Dim blnRev As Boolean
        Dim strQuarter As String = ""
        ' The empty table created here is replaced by the result of GetTable below.
        Dim dtTemp As New DataTable
        Dim strChallantable As String

        ' This select is built once and used twice: to fetch the table's columns now and to write
        ' rows back at the end. AY is the first four characters of txtAY.Text. Single quotes in
        ' the certificate number are doubled so it stays inside its literal; for example, AB'C
        ' becomes AB''C.
        Dim strSelectSql As String = "Select * From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='16New-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        dtTemp = GetTable(strSelectSql)
        ' Clear drops the loaded rows but keeps the columns, so dtTemp becomes an empty table
        ' shaped like the target and the new rows below can set those columns by name. Without it,
        ' the loaded rows would stay in dtTemp next to the new ones.
        dtTemp.Clear()


        ' Only the exact text Revised counts. Any other text, including blank, makes the quarter
        ' use ReturnType Original in both the transaction filter and the challan subquery.
        If cboQ1.Text = "Revised" Then
            blnRev = True
        Else
            blnRev = False
        End If
        ' The challan table name is the same in every quarter; only the Quarter filter and the
        ' return type change between blocks.
        strChallantable = "TDS_ComputationChallan"
        ' strQuarter holds a table name, not a quarter. It is the transaction table for the
        ' selected financial year, with dashes turned into underscores; for example, year text A-B
        ' gives TDSForm138_SalaryTDSTransaction_A_B. All four quarters read this one table.
        strQuarter = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' If that year's table does not exist, the quarter adds no rows. If it is missing for
        ' every quarter, dtTemp stays empty and the final step still deletes the stored rows for
        ' the certificate.
        If CheckTableExist(strQuarter) Then
            ' Trim and UCase make the test ignore case and surrounding spaces, so " panapplied "
            ' matches, and a blank PAN matches too. These deductees are matched by trimmed
            ' EmployeeName instead, because the same placeholder can appear on many deductees.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The SQL Server and MySQL strings differ only in Isnull versus Ifnull. A change
                ' to one branch has to be copied to the other.
                If blnIsMySql = False Then
                    ' Subquery B keeps this assessee's challans of the chosen return type whose
                    ' ModeOfDeposite starts with C or is null or blank. The left join then
                    ' attaches them on assessee, return type and TagedChallanID. Transactions from
                    ' other quarters, of the other return type or marked Delete are excluded, and
                    ' grouping sums TotalTDS per challan. Example: two Q1 transactions tagged to
                    ' challan 5 (1000 and 500) plus one tagged to challan 7, with only 5 passing
                    ' the mode filter, return challan 5 with bank details and 1500, and challan 7
                    ' with nulls.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else

                    ' MySQL form of the employee-name query. It has the same joins, filters and
                    ' grouping, with Ifnull in place of Isnull.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                                               " From " & strQuarter & " A Left Join " &
                                               " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                                               " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                                               "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                                               " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                                               " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "


                End If


            Else
                ' Real PAN path: the trimmed PAN column is compared with strPAN exactly as passed,
                ' with only single quotes doubled.
                If blnIsMySql = False Then


                    ' Same structure as the employee-name query, with the final condition on PAN,
                    ' so all transactions of this deductee in Q1 are grouped per tagged challan.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                Else
                    ' MySQL form of the PAN query, again differing only in Ifnull.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If


            End If

            ' The reader type follows the same flag that chose the SQL dialect, so the query text
            ' and the provider always match.
            If blnIsMySql = False Then
                ' GetReader returns an open reader over strSql. It has to be closed before the
                ' next quarter opens another.
                Chal = GetReader(strSql)

                While Chal.Read = True
                    ' IIf turns a null deposit date into an empty string, so groups whose challan
                    ' found no match in subquery B are skipped. In the example above, challan 7
                    ' comes back with a null DateOfDeposit and is dropped, and only one row with
                    ' TaxDeposited 1500 is added.
                    If IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit")) <> "" Then
                        ' NewRow gives a row with dtTemp's columns, which come from the stored
                        ' table, so every column name set below must exist there.
                        rowMain = dtTemp.NewRow
                        ' Val reads the leading number from the label text and gives 0 if the text
                        ' has none.
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        ' The same four characters used in the select and the delete, so new rows
                        ' fall inside that filter.
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' A null sum becomes 0 before Val turns it into a number.
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(Chal("TotalTaxDeposited")), 0, Chal("TotalTaxDeposited")))
                        ' A null bank code or challan number is stored as an empty string rather
                        ' than as a null.
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(Chal("BSRCode")), "", Chal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(Chal("ChallanNo")), "", Chal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        ' CertificateNo and FormType repeat the filter values, so a later run's
                        ' delete finds and replaces these rows.
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        ' The PAN is stored as passed, placeholder text included, not as the value
                        ' matched in the query.
                        rowMain("DeducteePAN") = strPAN
                        ' Rows accumulate in dtTemp across quarters. Grouping is per quarter, so a
                        ' challan tagged in both Q1 and Q2 yields two rows, each with that
                        ' quarter's sum.
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                ' Closing here frees the reader before the Q2 block opens a new one.
                Chal.Close()

            Else
                ' The MySQL path fills rows in the same way and with the same skip rule as the SQL
                ' Server loop.
                mychal = GetReaderMysql(strSql)

                While mychal.Read = True

                    ' Same deposit-date test: challans without a matching record in subquery B add
                    ' nothing.
                    If IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(mychal("TotalTaxDeposited")), 0, mychal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(mychal("BSRCode")), "", mychal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(mychal("ChallanNo")), "", mychal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If

                End While
                ' The reader is closed before the next quarter begins.
                mychal.Close()

            End If
        End If

        ' The Q2 block repeats the Q1 steps with cboQ2 and Quarter='Q2'. Because blnRev is worked
        ' out again, Q2 can read Revised data while Q1 read Original.
        If cboQ2.Text = "Revised" Then
            blnRev = True
        Else
            blnRev = False
        End If

        ' Set again to the same values as in Q1. The table name depends only on the financial
        ' year, not on the quarter.
        strChallantable = "TDS_ComputationChallan"
        strQuarter = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' Checked again for each quarter, with the same result as in Q1 unless the table appears
        ' or disappears between the checks.
        If CheckTableExist(strQuarter) Then
            ' The same placeholder test as Q1 decides between name matching and PAN matching for
            ' Q2.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then

                If blnIsMySql = False Then
                    ' Employee-name query for Q2, for SQL Server. It differs from Q1 only in the
                    ' Quarter value.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                Else
                    ' MySQL form of the Q2 employee-name query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                                               " From " & strQuarter & " A Left Join " &
                                               " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                                               " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                                               "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                                               " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                                               " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                End If

            Else
                If blnIsMySql = False Then
                    ' PAN query for Q2, for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL form of the Q2 PAN query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                End If

            End If

            ' Q2 rows are appended after the Q1 rows already in dtTemp. Nothing is removed between
            ' quarters.
            If blnIsMySql = False Then
                Chal = GetReader(strSql)

                While Chal.Read = True
                    ' A group with no deposit date is skipped, as in Q1.
                    If IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(Chal("TotalTaxDeposited")), 0, Chal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(Chal("BSRCode")), "", Chal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(Chal("ChallanNo")), "", Chal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                ' Closed before Q3 opens its reader.
                Chal.Close()
            Else
                ' MySQL path for Q2, mirroring the SQL Server loop.
                mychal = GetReaderMysql(strSql)

                While mychal.Read = True
                    If IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(mychal("TotalTaxDeposited")), 0, mychal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(mychal("BSRCode")), "", mychal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(mychal("ChallanNo")), "", mychal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                ' The Q2 MySQL reader is closed before Q3.
                mychal.Close()
            End If
        End If
        ' The Q3 block uses cboQ3 for the return type and Quarter='Q3', with every other step as
        ' in Q1.
        If cboQ3.Text = "Revised" Then
            blnRev = True
        Else
            blnRev = False
        End If
        ' Same challan and transaction table names as the earlier quarters.
        strChallantable = "TDS_ComputationChallan"
        strQuarter = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' A missing table again means no Q3 rows, and processing goes on to Q4.
        If CheckTableExist(strQuarter) Then
            ' Placeholder or blank PAN sends Q3 to the employee-name match.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Employee-name query for Q3, for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                Else
                    ' MySQL form of the Q3 employee-name query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                                               " From " & strQuarter & " A Left Join " &
                                               " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                                               " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                                               "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                                               " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                                               " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                End If

            Else
                If blnIsMySql = False Then
                    ' PAN query for Q3, for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                Else
                    ' MySQL form of the Q3 PAN query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            End If

            ' Q3 rows are added after those of Q1 and Q2.
            If blnIsMySql = False Then
                Chal = GetReader(strSql)
                While Chal.Read = True
                    ' The deposit-date test filters Q3 results in the same way.
                    If IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(Chal("TotalTaxDeposited")), 0, Chal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(Chal("BSRCode")), "", Chal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(Chal("ChallanNo")), "", Chal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                Chal.Close()
            Else

                ' MySQL path for Q3.
                mychal = GetReaderMysql(strSql)
                While mychal.Read = True
                    If IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(mychal("TotalTaxDeposited")), 0, mychal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(mychal("BSRCode")), "", mychal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(mychal("ChallanNo")), "", mychal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                ' Closed before Q4.
                mychal.Close()

            End If
        End If
        ' The Q4 block uses cboQ4 and Quarter='Q4' and is the last quarter read before the stored
        ' rows are replaced.
        If cboQ4.Text = "Revised" Then
            blnRev = True
        Else
            blnRev = False
        End If
        ' Same table names as the other quarters.
        strChallantable = "TDS_ComputationChallan"
        strQuarter = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")

        ' A missing table skips Q4, and the delete and write below still run with whatever rows Q1
        ' to Q3 gathered.
        If CheckTableExist(strQuarter) Then
            ' The same placeholder test picks the Q4 match column.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    ' Employee-name query for Q4, for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                Else
                    ' MySQL form of the Q4 employee-name query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                                               " From " & strQuarter & " A Left Join " &
                                               " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                                               " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                                               "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                                               " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                                               " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                                               " And LTRIM(RTRIM(EmployeeName)) = '" & Replace(strEmployeeName, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                End If

            Else
                If blnIsMySql = False Then
                    ' PAN query for Q4, for SQL Server.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Isnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Isnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "

                Else
                    ' MySQL form of the Q4 PAN query.
                    strSql = "Select A.TagedChallanID as CNO ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " &
                        " From " & strQuarter & " A Left Join " &
                        " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo " &
                        " From " & strChallantable & " Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' " &
                        "  AND ( Upper(Left(Ifnull(ModeOfDeposite,''),1)) = 'C' or ModeOfDeposite IS NULL Or Upper(ModeOfDeposite) = '' )) B " &
                        " on A.AssesseeNo = B.AssesseeNo and A.ReturnType = B.ReturnType  And A.TagedChallanID = B.ChallanID" &
                        " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & CStr(IIf(blnRev, "Revised", "Original")) & "' And Ifnull(A.UpdationMode,'') Not IN ('Delete') " &
                        " And LTRIM(RTRIM(PAN)) = '" & Replace(strPAN, "'", "''") & "'  Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo "
                End If

            End If

            If blnIsMySql = False Then
                ' After this loop dtTemp holds every row gathered from all four quarters.
                Chal = GetReader(strSql)

                While Chal.Read = True
                    ' The deposit-date test filters Q4 results as in the other quarters.
                    If IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(Chal("TotalTaxDeposited")), 0, Chal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(Chal("BSRCode")), "", Chal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(Chal("ChallanNo")), "", Chal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(Chal("DateOfDeposit")), "", Chal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                Chal.Close()
                If Not Chal Is Nothing Then
                    Chal.Close()
                End If
            Else
                ' MySQL path for Q4.
                mychal = GetReaderMysql(strSql)
                While mychal.Read = True
                    If IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit")) <> "" Then
                        rowMain = dtTemp.NewRow
                        rowMain("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowMain("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowMain("TaxDeposited") = Val(IIf(IsDBNull(mychal("TotalTaxDeposited")), 0, mychal("TotalTaxDeposited")))
                        rowMain("BankBranchBSRCode") = IIf(IsDBNull(mychal("BSRCode")), "", mychal("BSRCode"))
                        rowMain("ChallanSrNo") = IIf(IsDBNull(mychal("ChallanNo")), "", mychal("ChallanNo"))
                        rowMain("TaxDepositedDate") = IIf(IsDBNull(mychal("DateOfDeposit")), "", mychal("DateOfDeposit"))
                        rowMain("BookingStatus") = ""
                        rowMain("CertificateNo") = strCertNo
                        rowMain("FormType") = "16New-24Q"
                        rowMain("DeducteePAN") = strPAN
                        dtTemp.Rows.Add(rowMain)
                    End If
                End While
                mychal.Close()
                If Not mychal Is Nothing Then
                    mychal.Close()
                End If
            End If
        End If
        ' The delete uses the same four conditions as strSelectSql, with the certificate number
        ' quoted the same way. It removes exactly the set of rows that the write below refills, so
        ' a re-import replaces the rows instead of adding to them.
        strSql = "Delete From TDS_TRACES_AnnexureII_TDS_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Microsoft.VisualBasic.Left(txtAY.Text, 4) & "' And FormType='16New-24Q' And CertificateNo='" & Replace(strCertNo, "'", "''") & "'"
        ' The delete runs only after all quarters were read, so a failure while reading leaves the
        ' stored rows untouched.
        Call RunSql(strSql)
        ' Every row in dtTemp was made by NewRow and Rows.Add, so all of them are in the Added
        ' state when they are handed to UpdateDataSet with the original select.
        Call UpdateDataSet(strSelectSql, dtTemp)
' Target both for normal completion and for the Resume in the handler.
ExitHere:
        Exit Sub
ErrorHandler:
        ' AndAlso checks for Nothing before IsClosed is read, so the test works when the error
        ' came before any reader was opened.
        If Not Chal Is Nothing AndAlso Not Chal.IsClosed Then Chal.Close()
        If Not mychal Is Nothing AndAlso Not mychal.IsClosed Then mychal.Close()
        ' The error is reported to the user and not raised again, so the caller cannot tell from
        ' the return whether the import succeeded.
        MsgBox("Error at frmForm130_16 : ImportAnnexureII " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through ExitHere.
        Resume ExitHere
    End Sub


End Class
