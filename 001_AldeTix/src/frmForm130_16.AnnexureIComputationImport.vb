Option Strict Off
Option Explicit On

Imports Newtonsoft.Json
Imports TPITTDSTools


Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

#Region "Function related to form 16 Creation"
    ''' <summary>
    ''' strPAN picks how transaction rows are matched: a real PAN matches on the PAN column, while a
    ''' blank PAN or one of PANAPPLIED, PANNOTAVBL or PANINVALID (any case, spaces trimmed) matches
    ''' on strEmployeeName. strCertNo keys both the delete and every row written. The assessee comes
    ''' from lblAssesseeNo, the year from txtAY and the financial year from frmAssesseeIndex.cboFY,
    ''' so the form must be loaded with these set before the call.
    ''' </summary>
    Private Sub ImportAnnexureIComputation(ByVal strPAN As String, ByVal strEmployeeName As String, ByVal strCertNo As String)
        ' Any runtime error from here on jumps to PROC_ERR, which closes an open reader, shows a
        ' message and restores the deleted rows, so the caller never sees an exception from this
        ' routine.
        On Error GoTo PROC_ERR

        ' Set again before each quarter from that quarter's combo box, then used in both halves of
        ' the join so the transactions and challans come from the same return type.
        Dim blnRev As Boolean = False
        Dim strReturnType As String = ""

        ' Despite its name this is a DataTable. It is loaded from sSqlSelect after the delete, so
        ' it supplies the target table's columns, collects the new rows of all four quarters and
        ' is the table passed to UpdateDataSet.
        Dim ds As New DataTable
        ' Both reader variables are declared here rather than in each quarter so the error handler
        ' can reach and close whichever reader was open when an error happened.
        Dim sdr As SqlClient.SqlDataReader = Nothing
        Dim mySqlReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim dr As DataRow

        Dim sSql As String = ""

        ' Each quote in the text arguments is doubled because the values are placed inside
        ' single-quoted SQL literals; for example, an employee name with one apostrophe becomes
        ' the same name with two. The unescaped strCertNo and strPAN are still written into the
        ' rows, because DataRow values are not SQL text.
        Dim strPANSql As String = Replace(strPAN, "'", "''")
        Dim strEmployeeNameSql As String = Replace(strEmployeeName, "'", "''")
        Dim strCertNoSql As String = Replace(strCertNo, "'", "''")

        ' Existing annexure rows for this assessee, year, form type and certificate are deleted
        ' first, so running the import again replaces the rows rather than adding duplicates. The
        ' delete runs even if the year's transaction table is missing, which leaves the annexure
        ' empty for this certificate; if the import fails later the rows read before it are
        ' written back.
        sSql = "Delete From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='16New-Corporate' And CertificateNo='" & strCertNoSql & "'"
        ' The rows about to be deleted are read first with the same Where clause, by turning the
        ' Delete statement into a Select, so PROC_ERR or a failed save can write exactly these
        ' rows back.
        Dim dtOld As DataTable = GetTable(Replace(sSql, "Delete From", "Select * From"))
        ' blnDeleted records whether the delete ran, and the restores below run only when it is
        ' True, so rows that were never removed are not written a second time.
        Dim blnDeleted As Boolean = RunSql(sSql)

        ' sSqlSelect keeps the same filter as the delete. It is used to load the empty working
        ' table, as the target of UpdateDataSet and as the key for RestoreRows.
        Dim sSqlSelect As String = "Select * From TDS_TRACES_AnnexureI_BIN_Details_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='16New-Corporate' And CertificateNo='" & strCertNoSql & "'"

        ' Because the rows matching this filter were just deleted, this load normally returns no
        ' rows. After a failed delete it can still hold the old rows, and the new rows are then
        ' added beside them.
        ds = GetTable(sSqlSelect)
        Dim strTableName As String = ""
        Dim strChkTableNm As String = ""

        ' Challan master table. Only its rows whose mode of deposit starts with B are joined, and
        ' it is joined by ChallanID to the transaction's TagedChallanID.
        strTableName = "TDS_ComputationChallan"
        ' The transaction table name is built from the financial year selected on
        ' frmAssesseeIndex, so each year has its own table; an unknown year gives a name that
        ' CheckTableExist will not find.
        strChkTableNm = "TDS_SalaryTDSTransaction_" & frmAssesseeIndex.cboFY.Text

        ' All four quarter queries sit inside this check. When the year's table is missing, no row
        ' is added, and the empty working table is still passed to UpdateDataSet below.
        If CheckTableExist(strChkTableNm) = True Then
            ' Only the exact text Revised selects revised data; Original, an empty box or any
            ' other text falls back to Original.
            If cboQ1.Text = "Revised" Then
                blnRev = True
            Else
                blnRev = False
            End If

            ' The four conditions are the same test repeated before each quarter. They are written
            ' out each time, so a change to the list of placeholder PAN values has to be made in
            ' all four places.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                ' The SQL Server text wraps table names in square brackets and uses ISNULL, while
                ' the MySQL text drops the brackets and uses IFNULL. The rest of each pair is the
                ' same, so edits must be made to both branches.
                If blnIsMySql = False Then
                    ' Sums TotalTDS per tagged challan for Q1, skipping rows whose UpdationMode is
                    ' Delete (a null mode counts as empty and is kept). For example, two Q1 rows
                    ' tagged to challan 7 with TotalTDS 1500 and 2500 give one row with
                    ' TotalTaxDeposited 4000. The Left Join keeps transaction groups with no
                    ' matching B-mode challan, so their BSRCode, DateOfDeposit and ChallanNo come
                    ' back null.
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q1'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the name-matched Q1 query. The stored EmployeeName is trimmed
                    ' but strEmployeeNameSql is not, so the caller must pass the name without
                    ' surrounding spaces for it to match.
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IfNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q1'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IfNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                'Challan adjusted w.r.t. PAN in Salary TDS Transaction Table
                If blnIsMySql = False Then
                    ' Same Q1 query as the name-matched one, but it picks the employee's
                    ' transactions by the trimmed PAN column instead of the name.
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q1'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    ' MySQL form of the PAN-matched Q1 query.
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q1'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If

            End If

            ' The query text built above is run through the reader for the active database; the
            ' row-building code that follows is the same in both branches apart from the reader
            ' type.
            If blnIsMySql = False Then
                sdr = GetReader(sSql)
                Do While sdr.Read
                    ' A null DateOfDeposit becomes an empty string, and such rows are skipped.
                    ' Because of the Left Join this drops every challan group with no matching
                    ' challan whose mode starts with B and whose return type matches, so their TDS
                    ' is not reported.
                    If IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit")) <> "" Then
                        ' A new row of the working table gets its schema from the table loaded by
                        ' sSqlSelect, so every column name assigned below must exist in
                        ' TDS_TRACES_AnnexureI_BIN_Details_16.
                        dr = ds.NewRow
                        ' Val turns the label text into a number, for example 12 for the text 12,
                        ' and gives 0 for text that does not start with a number.
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        ' The assessment year is stored as the first four characters of txtAY, the
                        ' same value used in the delete and select filters, so later reruns find
                        ' and replace these rows.
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        ' A null sum is stored as 0; otherwise Val converts the summed TDS to a
                        ' number.
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(sdr.Item("TotalTaxDeposited")), 0, sdr.Item("TotalTaxDeposited")))
                        ' The challan's BSR code goes into ReceiptNo0f24G and its challan number
                        ' into DDOSeqNo, so these columns hold challan data for Form 16 rows;
                        ' nulls become empty strings.
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(sdr.Item("BSRCode")), "", sdr.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(sdr.Item("ChallanNo")), "", sdr.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit"))
                        ' BookingStatus starts empty for every imported row. CertificateNo,
                        ' FormType and DeducteePAN match the filter in sSqlSelect, so each row
                        ' added here falls inside the set that the next run deletes.
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ' The row only joins the in-memory table here; nothing reaches the
                        ' database until UpdateDataSet runs after the fourth quarter.
                        ds.Rows.Add(dr)
                    End If
                Loop
                ' The reader is closed before the next quarter's query runs. An error before this
                ' point jumps to PROC_ERR, which closes the reader.
                sdr.Close()
            Else
                ' Same row building as the SQL Server branch, reading the MySQL reader's columns
                ' by the same aliases.
                mySqlReader = GetReaderMysql(sSql)
                Do While mySqlReader.Read
                    ' Rows without a deposit date are skipped here for the same reason as in the
                    ' SQL Server branch.
                    If IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(mySqlReader.Item("TotalTaxDeposited")), 0, mySqlReader.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(mySqlReader.Item("BSRCode")), "", mySqlReader.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(mySqlReader.Item("ChallanNo")), "", mySqlReader.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                ' Closed before Q2 reuses the variable; PROC_ERR checks IsClosed, so a reader
                ' already closed here is not closed again.
                mySqlReader.Close()
            End If


            ' Q2 has its own Original or Revised choice, so one certificate can mix rows from
            ' original and revised returns across quarters.
            If cboQ2.Text = "Revised" Then
                blnRev = True
            Else
                blnRev = False
            End If

            ' Q2 repeats the Q1 logic with Quarter set to Q2. A challan tagged in both Q1 and Q2
            ' produces a separate row with a separate sum for each quarter.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q2'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q2'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                ' PAN-matched Q2 queries for SQL Server and MySQL, differing only in brackets and
                ' the null function.
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q2'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q2'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Q2 rows are appended to the same working table after the Q1 rows, so row order
            ' follows the quarters.
            If blnIsMySql = False Then
                sdr = GetReader(sSql)
                Do While sdr.Read
                    ' The same deposit-date filter drops Q2 challans that are not B-mode or whose
                    ' return type does not match.
                    If IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(sdr.Item("TotalTaxDeposited")), 0, sdr.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(sdr.Item("BSRCode")), "", sdr.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(sdr.Item("ChallanNo")), "", sdr.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                ' Closed before the Q3 query is opened on the same variable.
                sdr.Close()
            Else
                mySqlReader = GetReaderMysql(sSql)
                Do While mySqlReader.Read
                    If IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(mySqlReader.Item("TotalTaxDeposited")), 0, mySqlReader.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(mySqlReader.Item("BSRCode")), "", mySqlReader.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(mySqlReader.Item("ChallanNo")), "", mySqlReader.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                mySqlReader.Close()
            End If

            ' Q3 uses cboQ3 to choose the return type, independent of the earlier quarters.
            If cboQ3.Text = "Revised" Then
                blnRev = True
            Else
                blnRev = False
            End If

            ' Q3 queries keep the same structure with Quarter set to Q3; the PAN test picks name
            ' or PAN matching again.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q3'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q3'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                ' PAN-matched Q3 queries, one per database.
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q3'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q3'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' Q3 rows are read and appended in the same way as the earlier quarters.
            If blnIsMySql = False Then
                sdr = GetReader(sSql)
                Do While sdr.Read
                    ' Challans without a matched deposit date are left out of the annexure for Q3
                    ' as well.
                    If IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(sdr.Item("TotalTaxDeposited")), 0, sdr.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(sdr.Item("BSRCode")), "", sdr.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(sdr.Item("ChallanNo")), "", sdr.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                ' Closed before the Q4 query reuses the reader variable.
                sdr.Close()
            Else
                mySqlReader = GetReaderMysql(sSql)
                Do While mySqlReader.Read
                    If IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(mySqlReader.Item("TotalTaxDeposited")), 0, mySqlReader.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(mySqlReader.Item("BSRCode")), "", mySqlReader.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(mySqlReader.Item("ChallanNo")), "", mySqlReader.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                mySqlReader.Close()
            End If


            ' Q4 takes its return type from cboQ4.
            If cboQ4.Text = "Revised" Then
                blnRev = True
            Else
                blnRev = False
            End If

            ' The Q4 queries differ from Q3 only in the quarter value.
            If UCase(Trim(strPAN)) = "PANAPPLIED" Or UCase(Trim(strPAN)) = "PANNOTAVBL" Or UCase(Trim(strPAN)) = "PANINVALID" Or UCase(Trim(strPAN)) = "" Then
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q4'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q4'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(EmployeeName)) = '" & strEmployeeNameSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            Else
                ' PAN-matched Q4 queries, one per database.
                If blnIsMySql = False Then
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From [" & strChkTableNm & "] A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From [" & strTableName & "] " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(ISNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q4'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And ISNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                Else
                    sSql = "Select A.TagedChallanID as ChallanRowNo ,B.BSRCode, B.DateOfDeposit , B.ChallanNo, sum(A.TotalTDS) as TotalTaxDeposited " _
                         & " From " & strChkTableNm & " A" _
                         & " Left Join " _
                         & " (Select AssesseeNo, ReturnType, ChallanID, BSRCode, DateOfDeposit, ChallanNo From " & strTableName & " " _
                         & " Where AssesseeNo =" & lblAssesseeNo.Text _
                         & " And ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "' " _
                         & " And Upper( Left(IFNULL(ModeOfDeposite,''),1) ) = 'B' ) B" _
                         & " on A.AssesseeNo = B.AssesseeNo " _
                         & " And A.ReturnType = B.ReturnType And A.TagedChallanID = B.ChallanID" _
                         & " Where A.AssesseeNo =" & lblAssesseeNo.Text _
                         & " And A.Quarter ='Q4'" _
                         & " And A.ReturnType = '" & IIf(blnRev = True, "Revised", "Original") & "'" _
                         & " And IFNULL(A.UpdationMode,'') Not IN ('Delete') " _
                         & " And LTRIM(RTRIM(PAN)) = '" & strPANSql & "'" _
                         & " Group By A.TagedChallanID ,  B.BSRCode, B.DateOfDeposit , B.ChallanNo"
                End If
            End If

            ' After this block the working table holds every matched challan row of all four
            ' quarters in Q1 to Q4 order.
            If blnIsMySql = False Then
                sdr = GetReader(sSql)
                Do While sdr.Read
                    ' Q4 challan groups with no B-mode challan match are skipped here like in the
                    ' other quarters.
                    If IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(sdr.Item("TotalTaxDeposited")), 0, sdr.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(sdr.Item("BSRCode")), "", sdr.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(sdr.Item("ChallanNo")), "", sdr.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(sdr.Item("DateOfDeposit")), "", sdr.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                sdr.Close()
            Else
                ' MySQL reading for Q4; after this, mySqlReader keeps a closed reader, which
                ' PROC_ERR skips through its IsClosed check.
                mySqlReader = GetReaderMysql(sSql)
                Do While mySqlReader.Read
                    If IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit")) <> "" Then
                        dr = ds.NewRow
                        dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        dr.Item("AY") = Strings.Left(txtAY.Text, 4)
                        dr.Item("TaxDeposited") = Val(IIf(IsDBNull(mySqlReader.Item("TotalTaxDeposited")), 0, mySqlReader.Item("TotalTaxDeposited")))
                        dr.Item("ReceiptNo0f24G") = IIf(IsDBNull(mySqlReader.Item("BSRCode")), "", mySqlReader.Item("BSRCode"))
                        dr.Item("DDOSeqNo") = IIf(IsDBNull(mySqlReader.Item("ChallanNo")), "", mySqlReader.Item("ChallanNo"))
                        dr.Item("TaxDepositedDate") = IIf(IsDBNull(mySqlReader.Item("DateOfDeposit")), "", mySqlReader.Item("DateOfDeposit"))
                        dr.Item("BookingStatus") = ""
                        dr.Item("CertificateNo") = strCertNo
                        dr.Item("FormType") = "16New-Corporate"
                        dr.Item("DeducteePAN") = strPAN

                        ds.Rows.Add(dr)
                    End If
                Loop
                ' The last reader is closed before the save below so the connection is free for
                ' UpdateDataSet.
                mySqlReader.Close()
            End If

        End If

        ' All rows gathered for the four quarters are written in one call. If an error happens
        ' earlier, nothing from this run is saved, and the rows deleted above are written back.
        If UpdateDataSet(sSqlSelect, ds) = False And blnDeleted Then Connect.RestoreRows(sSqlSelect, dtOld)

' Normal exit, also reached from the error handler through Resume PROC_EXIT.
PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' The error is shown to the user and not passed on; the rows deleted above are written
        ' back.
        If Not sdr Is Nothing AndAlso Not sdr.IsClosed Then sdr.Close()
        ' Only an open reader is closed; a reader variable that is still Nothing or already closed
        ' is left alone, so the handler itself does not raise a second error.
        If Not mySqlReader Is Nothing AndAlso Not mySqlReader.IsClosed Then mySqlReader.Close()
        ' Err.Description gives the message of the error that triggered the jump; vbInformation
        ' shows it with an information icon, and the routine then returns normally.
        MsgBox("Error at frmForm130_16 : ImportAnnexureIComputation " & vbNewLine & Err.Description, vbInformation)
        ' The copied rows go back only if the delete ran; if the error came before the delete, the
        ' table was never changed.
        If blnDeleted Then Connect.RestoreRows(sSqlSelect, dtOld)
        ' Resume clears the current error and continues at PROC_EXIT, which leaves the sub without
        ' passing the error to the caller.
        Resume PROC_EXIT
    End Sub
#End Region 'Function related to form 16 Creation
End Class
