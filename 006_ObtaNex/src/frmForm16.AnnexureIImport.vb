Imports System.Data.SqlClient

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strPAN decides how deductee rows are matched, and strEmployeeName is only used when the PAN
    ''' is blank or a placeholder. strCertNo is part of the row key. The assessee number, AY,
    ''' financial year and the four quarter combos are all read from form controls at run time, so
    ''' they must be set before this is called.
    ''' </summary>
    Private Sub ImportAnnexureI(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        ' Any failure jumps to L1, which skips the remaining quarters and the final save. The
        ' delete below has already run by then, so L1 writes back the rows read before it.
        On Error GoTo L1

        ' These escaped copies go only into SQL text inside single quotes. The rows added to
        ' dsView use the raw parameters, because the update call writes those values itself.
        Dim strPANSql As String = SqlLiteral(strPAN)
        ' This is used only by the name-matching queries, which compare it with the trimmed
        ' EmployeeName column.
        Dim strEmployeeNameSql As String = SqlLiteral(strEmployeeName)
        ' This is used in the delete and in the select that defines dsView, so both filter on the
        ' same certificate text.
        Dim strCertNoSql As String = SqlLiteral(strCertNo)
        ' AY is the first four characters of the form's assessment-year text, e.g. "2025-26" gives
        ' "2025". The delete, the select and the new rows must all use this same cut.
        Dim strAYSql As String = SqlLiteral(Strings.Left(txtAY.Text, 4))

        ' Each quarter sets this again from its own combo before building SQL, so the starting
        ' value is never read.
        Dim blnIsRevised As Boolean = False
        ' This is reassigned to strSavedChallan at the start of each quarter, so no quarter sees
        ' text left by another.
        Dim strChallanTable As String = ""
        ' This gets the quarter-specific derived table before each quarter's query is built.
        Dim strTableName As String = ""
        Dim Sql As String = ""
        ' The 24Q quarter forms save their rows in the year's table (by Quarter, tagged to a challan of
        ' TDS_ComputationChallan by TagedChallanID): each quarter reads them under the names used below.
        Dim strYearTable As String = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text
        ' The text is left open after Quarter=' so each quarter can close it. For example,
        ' strSaved & "Q1')" ends with "Where Quarter='Q1')", which becomes the derived table
        ' aliased A. Renaming TagedChallanID to ChallanNo and TotalTDS to TotalTDSDeposited lets
        ' the outer query read A.ChallanNo and A.TotalTDSDeposited. MySQL gets backticks and SQL
        ' Server gets brackets around the year table's name.
        Dim strSaved As String = "(Select AssesseeNo, ReturnType, UpdationMode, EmployeeName, PAN, TagedChallanID As ChallanNo, TotalTDS As TotalTDSDeposited From " & IIf(blnIsMySql, "`" & strYearTable & "`", "[" & strYearTable & "]") & " Where Quarter='"
        ' ChallanID is renamed to SrNo so the join can use B.SrNo, and ModeOfDeposite to Mode so
        ' the inner filter can test its first letter. The trailing C is the alias that a derived
        ' table in FROM needs on both engines.
        Dim strSavedChallan As String = "(Select AssesseeNo, ReturnType, ChallanID As SrNo, BSRCode, DateOfDeposit, ChallanNo, ModeOfDeposite As Mode From TDS_ComputationChallan) C"

        ' The delete runs first, so rerunning the import replaces the rows rather than adding a
        ' second copy. The key is AssesseeNo, AY, FormType and CertificateNo.
        Sql = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='16-24Q' And CertificateNo='" & strCertNoSql & "'"
        ' The snapshot query is made from the delete text itself, so it always has the same filter
        ' and reads exactly the rows the delete removes.
        Dim strOldSql As String = Replace(Sql, "Delete From", "Select * From")
        ' This must run before the delete. dtOld is the only copy of the old rows, and both
        ' restore paths write it back.
        Dim dtOld As DataTable = Connect.GetTable(strOldSql)
        ' Both restores depend on blnDeleted. If RunSql reports failure, nothing is written back,
        ' either at the end or in the error handler.
        Dim blnDeleted As Boolean = Connect.RunSql(Sql)


        ' This runs right after the delete with the same filter, so it returns an empty table that
        ' still has the schema. The same text is passed to UpdateDataSet at the end, so it must
        ' keep the same filter and column list as the delete.
        Dim adView As String = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='16-24Q' And CertificateNo='" & strCertNoSql & "'"
        ' dsView gets its columns from this select, and every row added below comes from
        ' dsView.NewRow, so new rows carry the table's schema. Rows added with Rows.Add are only
        ' held in memory until UpdateDataSet runs.
        Dim dsView As DataTable = Connect.GetTable(adView)
        ' This one variable is reused for each new row in every quarter. Each row is added to
        ' dsView before the variable takes the next NewRow.
        Dim drView As DataRow

        Dim strChallanNo As String = ""

        ' Each quarter reads its own combo. Any text other than exactly "Revised" selects the
        ' Original return's rows and challans.
        If cboQ1.Text = "Revised" Then
            ' The flag feeds the ReturnType filter on both the deductee rows and the challan rows,
            ' so one quarter never mixes Original and Revised data.
            blnIsRevised = True
        Else
            blnIsRevised = False
        End If

        ' Every quarter uses the same challan text. Only the ReturnType filter built from
        ' blnIsRevised differs between quarters.
        strChallanTable = strSavedChallan
        ' The quarter code closes the quote and the bracket left open in strSaved, giving "...
        ' Where Quarter='Q1')".
        strTableName = strSaved & "Q1')"
        ' Only the year's table is checked.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then

            ' Blank PAN and the three placeholder values cannot identify the employee, so those
            ' rows are matched on the trimmed EmployeeName column instead. The test trims and
            ' upper-cases the PAN, so "panapplied " also counts as a placeholder.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then


                ' The SQL Server and MySQL texts differ only in ISNULL versus IFNULL. Any change
                ' to one must be made to the other, and in all four quarters.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' Deductee rows (A) point to their challan by its serial number, hence
                    ' A.ChallanNo = B.SrNo. Only challans whose Mode starts with B, in either
                    ' case, are joined. Rows with UpdationMode 'Delete' are left out, and a null
                    ' UpdationMode counts as kept. The sum is per challan. For example, deductee
                    ' rows of 1000, 1500 and 500 on challan SrNo 2 give one row with
                    ' TotalTaxDeposited 3000.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the MySQL form of the Q1 name-matching query. Apart from IfNULL it
                    ' must match the SQL Server text above, including the Group By list.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                ' Here the PAN is usable, so deductee rows match on the stored PAN with spaces
                ' trimmed from both ends, and the employee name plays no part.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the SQL Server query that matches by PAN. It has the same join,
                    ' UpdationMode rule and per-challan grouping as the name-matching form, and
                    ' only the last filter differs.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the MySQL query that matches by PAN. It differs from the SQL Server
                    ' text only by IfNULL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If
            '675861  newly added to get Challan Amount
            If TaxPro_TDS.blnIsMySql = False Then
                ' Both engines read the same five columns. The two reader loops must map them
                ' identically.
                Dim drGetChallan As SqlDataReader
                ' The query text in Sql is whichever of the four Q1 forms was chosen above, and
                ' the reader reads the grouped rows, one for each challan.
                drGetChallan = Connect.GetReader(Sql)
                ' An empty result adds nothing for Q1, and the reader is still closed below.
                If drGetChallan.HasRows = True Then
                    ' Each row read is one challan total for this employee in Q1.
                    While drGetChallan.Read

                        ' The left join returns null challan columns for deductee rows whose
                        ' challan is not a B-mode challan of the same return type. Testing
                        ' DateOfDeposit drops those rows, so their tax is never listed.
                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            ' NewRow only creates a detached row with dsView's columns. It joins
                            ' the table at Rows.Add below.
                            drView = dsView.NewRow
                            ' Val returns 0 when the label does not start with a number.
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            ' This is the same four-character cut used in the delete and in the
                            ' dsView select, so a later run's delete finds these rows.
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            ' A null sum is stored as 0 rather than leaving the column null.
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            ' The BSR code is stored in ReceiptNo0f24G and the challan number in
                            ' DDOSeqNo. These column names are fixed by the Annexure table.
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            ' The challan's own number is used here, not the ChallanRowNo serial
                            ' that the grouping produced.
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            ' The deposit date is copied as the reader returns it, with no
                            ' formatting in this code.
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            ' New rows always start with an empty booking status.
                            drView.Item("BookingStatus") = ""
                            ' CertificateNo and DeducteePAN get the unescaped values, so they
                            ' match what the delete and select filtered on once escaping is undone
                            ' by the database.
                            drView.Item("CertificateNo") = strCertNo
                            ' This literal must equal the FormType in the delete and in the dsView
                            ' select, or a rerun would leave these rows in place and add copies.
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            ' The row is only in memory until the single save at the end of the
                            ' sub.
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' Each quarter opens its own reader, and it is closed here before the next
                ' quarter's query runs.
                drGetChallan.Close()
            Else
                ' This is the MySQL reader path for Q1. The same five columns are mapped to the
                ' same fields as in the SQL Server loop.
                Dim drGetChallan As MySql.Data.MySqlClient.MySqlDataReader
                ' GetReaderMysql runs the MySQL text built above, with IfNULL in place of ISNULL.
                drGetChallan = Connect.GetReaderMysql(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        ' IIf evaluates both branches, which only reads the current row's field
                        ' twice. Rows whose challan did not join are skipped here too.
                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            ' For example, a grouped sum of 3000 is stored as 3000, and a null sum
                            ' is stored as 0.
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            ' The Q1 MySQL rows go into the same dsView as the rows of every other
                            ' quarter.
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The Q1 reader is closed before Q2 opens a new one.
                drGetChallan.Close()
            End If
            '675861 Ends
        End If

        ' From here Q2 repeats the Q1 steps with its own combo and tables. Q3 and Q4 repeat them
        ' again below.
        If cboQ2.Text = "Revised" Then
            ' Q2's return type comes from cboQ2 alone, not from Q1's setting.
            blnIsRevised = True
        Else
            blnIsRevised = False
        End If

        ' This resets to the shared challan text, like Q1.
        strChallanTable = strSavedChallan
        ' This gives "... Where Quarter='Q2')", so only the year table's Q2 rows are summed.
        strTableName = strSaved & "Q2')"
        ' The same table is checked in every quarter. If it does not exist, all four quarters add
        ' nothing, dsView stays empty, and the save writes no rows after the delete.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then

            ' The same placeholder rule as Q1 applies: these values and blank switch the match to
            ' employee name.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then


                ' SQL Server and MySQL differ only in the null function; keep both in step with
                ' Q1.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q2 query that matches by name on SQL Server. It is the same text
                    ' as in Q1, apart from the quarter inside strTableName.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the Q2 query that matches by name on MySQL, with IfNULL in place of
                    ' ISNULL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            Else

                ' With a real PAN, Q2 matches on the trimmed PAN column, as Q1 does.
                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q2 query that matches by PAN on SQL Server.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the Q2 query that matches by PAN on MySQL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If
            '675861
            If TaxPro_TDS.blnIsMySql = False Then
                Dim drGetChallan As SqlDataReader
                ' This is a new reader for Q2, opened only after the Q1 reader was closed.
                drGetChallan = Connect.GetReader(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        ' Rows without a deposit date come from challans that did not join, and
                        ' are skipped.
                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            ' Q2 rows go into the same dsView, after any rows added for Q1.
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            ' Val reads the sum's text from its start. For example, two deductee
                            ' rows of 1200 and 800 on one challan arrive as 2000 and are stored as
                            ' 2000.
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            ' The raw PAN is stored even when the rows were matched by employee
                            ' name.
                            drView.Item("DeducteePAN") = strPAN
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The Q2 reader is closed before Q3's query runs.
                drGetChallan.Close()
            Else
                Dim drGetChallan As MySql.Data.MySqlClient.MySqlDataReader
                ' This is the MySQL reader for the Q2 text.
                drGetChallan = Connect.GetReaderMysql(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The Q2 MySQL reader is closed here.
                drGetChallan.Close()
            End If
            '675861 Ends
        End If

        ' The Q3 return type is chosen independently of the earlier quarters, because the flag is
        ' set afresh here.
        If cboQ3.Text = "Revised" Then
            ' This is taken from cboQ3 alone. For example, Q3 can be Revised while Q1 and Q2 are
            ' Original.
            blnIsRevised = True
        Else
            blnIsRevised = False
        End If

        ' This is the same shared challan text as in the other quarters.
        strChallanTable = strSavedChallan
        ' This gives "... Where Quarter='Q3')".
        strTableName = strSaved & "Q3')"
        ' The same existence check on the year table applies to Q3.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then

            ' The same placeholder rule as Q1 applies to match by name.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then


                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q3 query that matches by name on SQL Server.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the Q3 query that matches by name on MySQL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q3 query that matches by PAN on SQL Server.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                Else
                    ' This is the Q3 query that matches by PAN on MySQL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"

                End If
            End If
            '675861
            If TaxPro_TDS.blnIsMySql = False Then
                Dim drGetChallan As SqlDataReader
                ' The Q3 SQL Server reader returns one row for each challan.
                drGetChallan = Connect.GetReader(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        ' Rows without a deposit date are skipped, as in Q1.
                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            drView = dsView.NewRow
                            ' The assessee number is stored as a number from Val, while the delete
                            ' and select put the label text into SQL as it stands.
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The Q3 reader is closed before Q4.
                drGetChallan.Close()
            Else
                Dim drGetChallan As MySql.Data.MySqlClient.MySqlDataReader
                ' This is the MySQL reader for Q3.
                drGetChallan = Connect.GetReaderMysql(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The Q3 MySQL reader is closed here.
                drGetChallan.Close()
            End If
            '675861
        End If

        ' The Q4 return type comes from its own combo.
        If cboQ4.Text = "Revised" Then
            ' This is set only from cboQ4. Any text other than "Revised" gives Original.
            blnIsRevised = True
        Else
            blnIsRevised = False
        End If

        ' This is the same shared challan text.
        strChallanTable = strSavedChallan
        ' This gives "... Where Quarter='Q4')", the last quarter read.
        strTableName = strSaved & "Q4')"
        ' The same table check applies to Q4, and the result decides whether Q4 adds rows.
        If TaxPro_TDS.CheckTableExist(strYearTable) Then

            ' The same placeholder rule as Q1 applies to match by name.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then

                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q4 query that matches by name on SQL Server.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the Q4 query that matches by name on MySQL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else

                If TaxPro_TDS.blnIsMySql = False Then
                    ' This is the Q4 query that matches by PAN on SQL Server.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(ISNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And ISNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This is the Q4 query that matches by PAN on MySQL.
                    Sql = "Select A.ChallanNo as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDSDeposited) as TotalTaxDeposited " & _
                      " From " & strTableName & " A Left Join " & _
                      " (Select AssesseeNo, ReturnType, SrNo, BSRCode, DateOfDeposit, ChallanNo From " & strChallanTable & "  Where AssesseeNo =" & lblAssesseeNo.Text & _
                      " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' " & _
                      " And Upper( Left(IfNULL(Mode,''),1) ) = 'B' ) B on A.AssesseeNo = B.AssesseeNo " & _
                      " And A.ReturnType = B.ReturnType And A.ChallanNo = B.SrNo" & _
                      " Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' And IfNULL(A.UpdationMode,'') Not IN ('Delete') " & _
                     " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.ChallanNo , " & _
                     " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If
            '675861 newly added to get Challan amount
            If TaxPro_TDS.blnIsMySql = False Then
                Dim drGetChallan As SqlDataReader
                ' This is the Q4 SQL Server reader.
                drGetChallan = Connect.GetReader(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        ' Rows without a deposit date are skipped, as in Q1.
                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            ' The Q4 rows are the last added before the single save.
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            ' After this, dsView holds every dated challan total found in all four
                            ' quarters.
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The last SQL Server reader is closed before the save.
                drGetChallan.Close()
            Else
                Dim drGetChallan As MySql.Data.MySqlClient.MySqlDataReader
                ' This is the MySQL reader for Q4.
                drGetChallan = Connect.GetReaderMysql(Sql)
                If drGetChallan.HasRows = True Then
                    While drGetChallan.Read

                        If IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit")) <> "" Then
                            drView = dsView.NewRow
                            drView.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drView.Item("AY") = Strings.Left(txtAY.Text, 4)
                            drView.Item("TaxDeposited") = Val(IIf(IsDBNull(drGetChallan.Item("TotalTaxDeposited")) = True, 0, drGetChallan.Item("TotalTaxDeposited")))
                            drView.Item("ReceiptNo0f24G") = IIf(IsDBNull(drGetChallan.Item("BSRCode")) = True, "", drGetChallan.Item("BSRCode"))
                            drView.Item("DDOSeqNo") = IIf(IsDBNull(drGetChallan.Item("ChallanNo")) = True, "", drGetChallan.Item("ChallanNo"))
                            drView.Item("TaxDepositedDate") = IIf(IsDBNull(drGetChallan.Item("DateOfDeposit")) = True, "", drGetChallan.Item("DateOfDeposit"))
                            drView.Item("BookingStatus") = ""
                            drView.Item("CertificateNo") = strCertNo
                            drView.Item("FormType") = "16-24Q"
                            drView.Item("DeducteePAN") = strPAN
                            dsView.Rows.Add(drView)
                        End If
                    End While
                End If
                ' The last MySQL reader is closed before the save.
                drGetChallan.Close()
            End If
            '675861 Ends
        End If

        ' One save writes the rows from every quarter. If no quarter matched, the table is empty
        ' and the earlier delete alone takes effect.
        If Connect.UpdateDataSet(adView, dsView) = False And blnDeleted Then Connect.RestoreRows(strOldSql, dtOld)
' Both the normal path and the error path leave the sub through this label.
L0:
        Exit Sub
' Control jumps here on any error after the On Error line, including errors from the queries, the
' readers and the save.
L1:
        ' The error is shown as information only. Resume L0 clears it and leaves the sub, so the
        ' caller is not told the import failed.
        MsgBox("Error at frmForm16 : ImportAnnexureI " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The old rows are written back only when the delete reported success, so an error before
        ' or during the delete writes nothing back.
        If blnDeleted Then Connect.RestoreRows(strOldSql, dtOld)
        ' Resume L0 clears the error state and then exits through L0.
        Resume L0
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal on the active engine. MySQL goes
    ''' through MySqlHelper.EscapeString with Nothing treated as an empty string. SQL Server doubles
    ''' each single quote, e.g. O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlLiteral(ByVal strValue As String) As String
        ' This checks the same engine flag as the query branches, so escaping always follows the
        ' same engine as the SQL it goes into.
        If TaxPro_TDS.blnIsMySql Then
            ' If(strValue, "") turns Nothing into an empty string before escaping.
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(strValue, ""))
        End If
        ' Each single quote becomes two, so the string grows by one character per quote. For
        ' example, a'b'c becomes a''b''c.
        Return Replace(strValue, "'", "''")
    End Function


End Class
