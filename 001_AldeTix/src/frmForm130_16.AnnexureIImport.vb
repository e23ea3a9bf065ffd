Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports TPITTDSTools.Reports

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' strPAN is both a match key and the value stored as DeducteePAN, strEmployeeName is used only
    ''' when the PAN is a placeholder or blank, and strCertNo scopes the delete and select and is
    ''' stored in each row. The method also reads form state: lblAssesseeNo, txtAY, cboQ1 to cboQ4
    ''' and frmAssesseeIndex.cboFY. It returns nothing, and failures are only shown in a message
    ''' box.
    ''' </summary>
    Private Sub ImportAnnexureI(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        ' A runtime error anywhere below, including inside the Connect calls, jumps to L1, which
        ' shows the message and leaves through Last, so the caller gets no exception back and
        ' cannot tell from the call whether rows were saved.
        On Error GoTo L1
        ' blnRevise is set anew before each quarter from that quarter's combo box, so one
        ' quarter's choice never carries into the next; it decides whether the ReturnType text is
        ' 'Revised' or 'Original', for both the transaction rows and the challan rows.
        Dim blnRevise As Boolean = False
        ' strSql is rebuilt before each quarter's read and holds only that quarter's query.
        Dim strSql As String = ""
        ' The empty table made here is replaced by GetTable's result below; that replacement then
        ' gathers the rows of all four quarters, Q1 first.
        Dim tbl As New DataTable
        ' The same variable takes each new row in turn; NewRow gives a fresh row each time, so no
        ' values are shared between rows.
        Dim rowtbl As DataRow
        ' Both table names are set again, to the same values, before each quarter.
        Dim strChallanTBl As String = ""
        Dim strChallanSQTable As String = ""
        ' Escaped once here and reused by every query; the raw strPAN is still kept for the
        ' placeholder test and the DeducteePAN column, because those values do not go into SQL
        ' text.
        Dim strPANSql As String = ToSqlText(strPAN)
        ' For SQL Server a name such as A'B becomes A''B, so the quote cannot end the literal in
        ' the EmployeeName comparison.
        Dim strEmployeeNameSql As String = ToSqlText(strEmployeeName)
        ' Only the escaped form goes into the filter text; each new row stores the unescaped
        ' strCertNo, which is the value the filter reads back on the next import.
        Dim strCertNoSql As String = ToSqlText(strCertNo)
        ' Only the first four characters of txtAY are used, so text of the form YYYY-YY gives
        ' YYYY. The same four characters are written to each row's AY column below, so the filter
        ' matches what this import stores.
        Dim strAYSql As String = ToSqlText(Microsoft.VisualBasic.Left(txtAY.Text, 4))
        ' The delete runs only after all four quarters have been read, just before UpdateDataSet,
        ' so an error while reading leaves the old rows in place. Without it the old rows would be
        ' kept and each challan would be saved again alongside them by UpdateDataSet.
        Dim strDeleteSql As String = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='16New-24Q' And CertificateNo='" & strCertNoSql & "'"

        ' This uses the same filter as the delete, so it may return rows from an earlier import.
        ' It is read to give tbl the table's columns for NewRow; its rows are cleared from tbl so
        ' it holds only this run's rows, and the same text is passed to UpdateDataSet at the end.
        Dim strSelectSql As String = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & strAYSql & "' And FormType='16New-24Q' And CertificateNo='" & strCertNoSql & "'"
        ' This read must come before any row is added, because NewRow below needs tbl's columns.
        ' If it fails, the error handler ends the method before anything is deleted.
        tbl = Connect.GetTable(strSelectSql)
        ' Clear removes the returned rows but keeps the columns, so tbl starts this run empty.
        tbl.Clear()
        'Get Challan Details of Q1

        If cboQ1.Text = "Revised" Then
            ' Only the exact text "Revised" selects revised data; any other text in cboQ1,
            ' including blank, reads the Original return.
            blnRevise = True
        Else
            ' Set explicitly so that each quarter's branch reads its own combo and not the value
            ' left by the previous quarter.
            blnRevise = False
        End If

        ' The financial year's hyphen becomes an underscore, so "2023-24" gives
        ' TDSForm138_SalaryTDSTransaction_2023_24, whose rows of the quarter are read; the
        ' challans are those of TDS_ComputationChallan.
        strChallanTBl = "TDS_ComputationChallan"
        ' The year comes from another form, frmAssesseeIndex, so that form's FY combo must hold
        ' the financial year when this runs.
        strChallanSQTable = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' When the year's transaction table does not exist, the whole quarter is skipped and adds
        ' no rows. If none of the quarters finds it, the delete below still removes the stored
        ' rows and tbl has none to pass on.
        If CheckTableExist(strChallanSQTable) Then
            ' The PAN is compared after trimming and upper-casing, so " panapplied " also counts
            ' as a placeholder. For placeholders and a blank PAN, rows are matched on the trimmed
            ' EmployeeName column; otherwise they are matched on the trimmed PAN column. The
            ' parameters themselves are not trimmed, so they must already be free of outer spaces
            ' to match.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' blnIsMySql picks the dialect: SQL Server uses ISNULL and MySQL uses IFNULL, and
                ' the two texts are otherwise the same, so a change to one must be made to its
                ' twin.
                If blnIsMySql = False Then
                    ' A holds this quarter's deductee rows, summed per A.TagedChallanID, which
                    ' points at the challan's ChallanID. B holds only the challan rows of the same
                    ' assessee and return type whose ModeOfDeposite starts with B, in either case. The left
                    ' join keeps deductee rows with no matching B row, with null challan fields.
                    ' Rows whose UpdationMode is 'Delete' are left out, and a null UpdationMode
                    ' counts as kept. Example: three rows for challan serial 2 with 1000, 1500 and
                    ' 500 give one row with TotalTaxDeposited 3000.
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the name-matched query above, differing only in IfNULL.
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IfNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            Else
                ' With a real PAN, rows are grouped by challan whatever the stored name spelling.
                ' For example, two rows for challan 5 with 200 and 300 under two spellings of one
                ' name still give one row of 500.
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the PAN-matched query.
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q1' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IfNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' The reader type follows the same flag: GetReader yields a SqlDataReader and
            ' GetReaderMysql a MySqlDataReader.
            If blnIsMySql = False Then
                Dim rdrSQ1 As SqlDataReader
                rdrSQ1 = Connect.GetReader(strSql)

                While rdrSQ1.Read
                    ' A row whose DateOfDeposit is null or empty is skipped. Through the left
                    ' join, that means every group whose TagedChallanID had no bank-mode challan
                    ' of the same return type, including a null TagedChallanID, which joins to
                    ' nothing. Tax tagged that way never reaches the table; for example, a challan
                    ' deposited in another mode leaves its group with null fields, and the group
                    ' is dropped.
                    If IIf(IsDBNull(rdrSQ1.Item("DateOfDeposit")) = True, "", rdrSQ1.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        ' Val reads the leading number of the label's text and gives 0 if there is
                        ' none.
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        ' A null sum is stored as 0 instead of failing the assignment.
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ1.Item("TotalTaxDeposited")) = True, 0, rdrSQ1.Item("TotalTaxDeposited")))
                        ' The challan's BSR code goes to the ReceiptNo0f24G column.
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ1.Item("BSRCode")) = True, "", rdrSQ1.Item("BSRCode"))                                                             ''form 16 2 to 16
                        ' The challan number goes to DDOSeqNo, empty if null.
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ1.Item("ChallanNo")) = True, "", rdrSQ1.Item("ChallanNo"))
                        ' The deposit date is copied as read; the test above has already excluded
                        ' a null.
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ1.Item("DateOfDeposit")) = True, "", rdrSQ1.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        ' The certificate number and PAN are stored unescaped, since DataRow
                        ' values are not SQL text.
                        rowtbl.Item("CertificateNo") = strCertNo
                        ' This fixed FormType also appears in the delete and select filters. All
                        ' three must change together, or the next import would not find and
                        ' replace these rows.
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        ' A challan tagged in several quarters gives one row per quarter. For
                        ' example, challan 2 with 1000 in Q1 and 400 in Q2 gives two rows, of 1000
                        ' and 400.
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                ' The reader is closed before the next quarter opens its own.
                rdrSQ1.Close()
            Else
                Dim rdrSQ1 As MySqlDataReader
                rdrSQ1 = Connect.GetReaderMysql(strSql)

                While rdrSQ1.Read
                    ' This uses the same test and column mapping as the SQL Server loop; a change
                    ' to either loop must be mirrored here and in the other three quarters.
                    If IIf(IsDBNull(rdrSQ1.Item("DateOfDeposit")) = True, "", rdrSQ1.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ1.Item("TotalTaxDeposited")) = True, 0, rdrSQ1.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ1.Item("BSRCode")) = True, "", rdrSQ1.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ1.Item("ChallanNo")) = True, "", rdrSQ1.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ1.Item("DateOfDeposit")) = True, "", rdrSQ1.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                ' Closed before the Q2 reader opens.
                rdrSQ1.Close()
            End If
        End If


        'Get Challan Details of Q2
        If cboQ2.Text = "Revised" Then
            ' Q2 repeats the Q1 steps; only the combo read, cboQ2, and the literal Quarter='Q2'
            ' differ.
            blnRevise = True
        Else
            blnRevise = False
        End If

        strChallanTBl = "TDS_ComputationChallan"
        ' Derived from the same FY combo as for Q1, so it names the same table unless that combo
        ' changes while this runs.
        strChallanSQTable = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' A missing table skips Q2 alone, leaving any Q1 rows already in tbl.
        If CheckTableExist(strChallanSQTable) Then
            ' Same placeholder test as Q1, choosing between the name match and the PAN match.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IfNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q2' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IfNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            If blnIsMySql = False Then
                Dim rdrSQ2 As SqlDataReader
                ' Rows from this reader are appended after the Q1 rows already in tbl.
                rdrSQ2 = Connect.GetReader(strSql)

                While rdrSQ2.Read
                    If IIf(IsDBNull(rdrSQ2.Item("DateOfDeposit")) = True, "", rdrSQ2.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ2.Item("TotalTaxDeposited")) = True, 0, rdrSQ2.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ2.Item("BSRCode")) = True, "", rdrSQ2.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ2.Item("ChallanNo")) = True, "", rdrSQ2.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ2.Item("DateOfDeposit")) = True, "", rdrSQ2.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                rdrSQ2.Close()
            Else
                Dim rdrSQ2 As MySqlDataReader
                ' MySQL reader for Q2, with the same mapping as the loop above.
                rdrSQ2 = Connect.GetReaderMysql(strSql)

                While rdrSQ2.Read
                    If IIf(IsDBNull(rdrSQ2.Item("DateOfDeposit")) = True, "", rdrSQ2.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ2.Item("TotalTaxDeposited")) = True, 0, rdrSQ2.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ2.Item("BSRCode")) = True, "", rdrSQ2.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ2.Item("ChallanNo")) = True, "", rdrSQ2.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ2.Item("DateOfDeposit")) = True, "", rdrSQ2.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                rdrSQ2.Close()
            End If
        End If


        'Get Challan Details of Q3 
        If cboQ3.Text = "Revised" Then
            ' Q3 repeats the same steps with cboQ3 and Quarter='Q3'.
            blnRevise = True
        Else
            blnRevise = False
        End If

        strChallanTBl = "TDS_ComputationChallan"
        strChallanSQTable = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If CheckTableExist(strChallanSQTable) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' This text spells the function IFNULL; MySQL function names ignore case, so
                    ' it behaves the same as IfNULL elsewhere.
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IFNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q3' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IFNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            If blnIsMySql = False Then
                Dim rdrSQ3 As SqlDataReader
                ' Q3 rows are appended after those of Q1 and Q2.
                rdrSQ3 = Connect.GetReader(strSql)

                While rdrSQ3.Read
                    If IIf(IsDBNull(rdrSQ3.Item("DateOfDeposit")) = True, "", rdrSQ3.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ3.Item("TotalTaxDeposited")) = True, 0, rdrSQ3.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ3.Item("BSRCode")) = True, "", rdrSQ3.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ3.Item("ChallanNo")) = True, "", rdrSQ3.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ3.Item("DateOfDeposit")) = True, "", rdrSQ3.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                rdrSQ3.Close()
            Else
                Dim rdrSQ3 As MySqlDataReader
                rdrSQ3 = Connect.GetReaderMysql(strSql)

                While rdrSQ3.Read
                    If IIf(IsDBNull(rdrSQ3.Item("DateOfDeposit")) = True, "", rdrSQ3.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ3.Item("TotalTaxDeposited")) = True, 0, rdrSQ3.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ3.Item("BSRCode")) = True, "", rdrSQ3.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ3.Item("ChallanNo")) = True, "", rdrSQ3.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ3.Item("DateOfDeposit")) = True, "", rdrSQ3.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If

                End While
                rdrSQ3.Close()
            End If
        End If
        'Get Challan Details of Q4
        If cboQ4.Text = "Revised" Then
            ' Q4 repeats the same steps with cboQ4 and Quarter='Q4'.
            blnRevise = True
        Else
            blnRevise = False
        End If

        strChallanTBl = "TDS_ComputationChallan"
        strChallanSQTable = "TDSForm138_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        If CheckTableExist(strChallanSQTable) Then
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' Ifnull here is the same MySQL function, spelled in yet another case.
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(Ifnull(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And Ifnull(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                If blnIsMySql = False Then
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And ISNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    strSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, " & _
                        "sum(A.TotalTDS) as TotalTaxDeposited  " & _
                        "From " & strChallanSQTable & " A Left Join  (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo" & _
                        " From " & strChallanTBl & "  Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "' " & _
                        " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B on " & _
                        "A.AssesseeNo = B.AssesseeNo  And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID " & _
                        "Where A.AssesseeNo =" & lblAssesseeNo.Text & " And A.Quarter='Q4' And A.ReturnType = '" & IIf(blnRevise, "Revised", "Original") & "'" & _
                        " And IfNULL(A.UpdationMode,'') Not IN ('Delete')  And LTRIM(RTRIM(PAN)) = '" & strPANSql & "' Group By A.TagedChallanID , " & _
                        " B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            If blnIsMySql = False Then
                Dim rdrSQ4 As SqlDataReader
                ' Q4 is the last quarter read; once its loop ends, tbl holds every row this import
                ' will save.
                rdrSQ4 = Connect.GetReader(strSql)

                While rdrSQ4.Read
                    If IIf(IsDBNull(rdrSQ4.Item("DateOfDeposit")) = True, "", rdrSQ4.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ4.Item("TotalTaxDeposited")) = True, 0, rdrSQ4.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ4.Item("BSRCode")) = True, "", rdrSQ4.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ4.Item("ChallanNo")) = True, "", rdrSQ4.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ4.Item("DateOfDeposit")) = True, "", rdrSQ4.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If
                End While
                rdrSQ4.Close()
            Else
                Dim rdrSQ4 As MySqlDataReader
                rdrSQ4 = Connect.GetReaderMysql(strSql)

                While rdrSQ4.Read
                    If IIf(IsDBNull(rdrSQ4.Item("DateOfDeposit")) = True, "", rdrSQ4.Item("DateOfDeposit")) <> "" Then
                        rowtbl = tbl.NewRow
                        rowtbl.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        rowtbl.Item("AY") = Microsoft.VisualBasic.Left(txtAY.Text, 4)
                        rowtbl.Item("TaxDeposited") = Val(IIf(IsDBNull(rdrSQ4.Item("TotalTaxDeposited")) = True, 0, rdrSQ4.Item("TotalTaxDeposited")))
                        rowtbl.Item("ReceiptNo0f24G") = IIf(IsDBNull(rdrSQ4.Item("BSRCode")) = True, "", rdrSQ4.Item("BSRCode"))                                                             ''form 16 2 to 16
                        rowtbl.Item("DDOSeqNo") = IIf(IsDBNull(rdrSQ4.Item("ChallanNo")) = True, "", rdrSQ4.Item("ChallanNo"))
                        rowtbl.Item("TaxDepositedDate") = IIf(IsDBNull(rdrSQ4.Item("DateOfDeposit")) = True, "", rdrSQ4.Item("DateOfDeposit"))
                        rowtbl.Item("BookingStatus") = "" ' EITHER MINOR HEADS OR MAJOR HEADS -- ONLY NOT BLANK
                        rowtbl.Item("CertificateNo") = strCertNo
                        rowtbl.Item("FormType") = "16New-24Q" ''origional value shud be inserted hard codeing done
                        rowtbl.Item("DeducteePAN") = strPAN
                        tbl.Rows.Add(rowtbl)


                    End If
                End While
                rdrSQ4.Close()
            End If
        End If

        ' The snapshot is taken only after all reads have succeeded, just before the delete, so it
        ' holds the rows stored at that moment.
        Dim dtOld As DataTable = Connect.GetTable(strSelectSql)
        ' The delete uses the same filter as strSelectSql, so it removes the rows dtOld has just
        ' copied.
        Connect.RunSql(strDeleteSql)
        ' UpdateDataSet gets the select text with tbl. Only when it returns False are that text
        ' and the snapshot passed to RestoreRows; a True result leaves dtOld unused.
        If Connect.UpdateDataSet(strSelectSql, tbl) = False Then Connect.RestoreRows(strSelectSql, dtOld)
' Both the normal path and the error path end here.
Last:
        Exit Sub
L1:
        ' The message names the form and the method and adds Err.Description; vbInformation shows
        ' the information icon.
        MsgBox("Error at frmForm130_16 : ImportAnnexureI " & vbCrLf & Err.Description, vbInformation)
        ' Resume Last clears the error and continues at Last, so the sub exits normally.
        Resume Last
    End Sub

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal in the active dialect; the caller
    ''' supplies the quotes.
    ''' </summary>
    Private Function ToSqlText(ByVal strValue As String) As String
        ' Nothing becomes an empty string, so an absent value is compared as '' in the SQL.
        If strValue Is Nothing Then Return ""
        ' For MySQL, MySqlHelper.EscapeString escapes quotes and backslashes, since MySQL treats a
        ' backslash inside a literal as an escape character by default.
        If blnIsMySql Then Return MySqlHelper.EscapeString(strValue)
        ' For SQL Server, doubling single quotes is enough: A'B becomes A''B, which the server
        ' reads back as A'B.
        Return Replace(strValue, "'", "''")
    End Function

End Class
