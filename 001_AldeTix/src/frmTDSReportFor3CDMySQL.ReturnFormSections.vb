' Rebuilds the list of section codes held in TDS_TDSTCSSummary_3CD for the assessee and financial
' year shown on the form, using the quarterly return tables as the source. The single method first
' deletes this assessee's existing rows for the year. It then reads the status grid
' sprStatus_Sheet1 to choose, for each form and quarter, whether rows of the Revised return, the
' Original return or neither are copied. It bulk-inserts the distinct codes found, reads them back
' as a distinct set, deletes them again, and re-inserts each code split into a section and a
' nature-of-payment text. All statements run on the shared connection GalreRen_TDS.cnTPTDSMySql
' and use form-level table-name strings, so those must be set before the call.
Imports MySql.Data.MySqlClient


Partial Public Class frmTDSReportFor3CDMySQL
    Inherits Form

    ''' <summary>
    ''' Runs in two passes over the same table. The first pass uses it as a staging area for raw
    ''' codes from up to sixteen quarter tables. The second pass turns those codes into final rows.
    ''' Nothing here opens a transaction, so a failure partway leaves whatever has already been
    ''' deleted or inserted.
    ''' </summary>
    Private Sub InsertDistinctSectionFromEachForm()

        ' Any runtime error below jumps to err_Renamed. That handler shows the message and leaves
        ' the method, so later steps are skipped silently apart from the message box.
        On Error GoTo err_Renamed

        ' The same command variable is rebuilt for every statement and set to Nothing after each
        ' ExecuteNonQuery.
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand
        Dim da As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim dt As DataTable = New DataTable

        ' Clearing first means codes from a return that is no longer selected in the grid do not
        ' survive a rerun. Without this delete they would carry into the distinct read-back
        ' further down.
        Dim strSQL As String = "Delete From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        ' Called before nearly every command on the shared connection, so that each statement runs
        ' against the connection this helper prepares.
        DataGateway.CheckDatabaseConnection()
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
        cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd.ExecuteNonQuery()
        cmd = Nothing


        ' Grid layout: forms use row pairs, with the even row meaning Original and the odd row
        ' meaning Revised. Rows 0/1 are 24Q, 2/3 are 26Q, 4/5 are 27Q and 6/7 are 27EQ. Columns 2
        ' to 5 are quarters 1 to 4. For example, cell (1,2) checked selects Revised for 24Q
        ' quarter 1.
        str24Q1ReturnType = ""
        ' Revised is tested before Original, so if both cells are True the Revised rows are used.
        ' If neither is True the string stays empty and this quarter is skipped.
        If (sprStatus_Sheet1.Cells(1, 2).Value = True) Then
            str24Q1ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(0, 2).Value = True) Then
            str24Q1ReturnType = "Original"
        End If

        ' The existence check is made on the year table strYearTable24Q, not on the quarter table
        ' named in the query. VB's And does not short-circuit, so CheckTableExist runs even when
        ' no return type was chosen.
        If str24Q1ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable24Q) = True Then
            ' FY is taken from the form label, not from the source rows. Rows whose UpdationMode
            ' is 'Delete' are left out, and a NULL UpdationMode counts as '' so such rows are
            ' kept. Distinct works only within this one quarter table, so the same code from
            ' several quarters lands in the staging rows more than once.
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' Quarter 2 of 24Q, read from column 3. It follows the same Revised-before-Original rule
        ' and the same insert as quarter 1.
        str24Q2ReturnType = ""
        If (sprStatus_Sheet1.Cells(1, 3).Value = True) Then
            str24Q2ReturnType = "Revised"

        ElseIf (sprStatus_Sheet1.Cells(0, 3).Value = True) Then
            str24Q2ReturnType = "Original"
        End If
        ' Uses the same year-table check, strYearTable24Q, for all four 24Q quarters.
        If str24Q2ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable24Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' Quarter 3 of 24Q, read from column 4.
        str24Q3ReturnType = ""
        If (sprStatus_Sheet1.Cells(1, 4).Value = True) Then
            str24Q3ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(0, 4).Value = True) Then
            str24Q3ReturnType = "Original"
        End If
        If str24Q3ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable24Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' Quarter 4 of 24Q, read from column 5, the last column of the grid used here.
        str24Q4ReturnType = ""
        If (sprStatus_Sheet1.Cells(1, 5).Value = True) Then
            str24Q4ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(0, 5).Value = True) Then
            str24Q4ReturnType = "Original"
        End If
        If str24Q4ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable24Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                      " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                      " From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                               " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' 26Q uses grid rows 2 (Original) and 3 (Revised), with quarters again in columns 2 to 5.
        str26Q1ReturnType = ""
        If (sprStatus_Sheet1.Cells(3, 2).Value = True) Then
            str26Q1ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(2, 2).Value = True) Then
            str26Q1ReturnType = "Original"
        End If
        ' The 26Q quarters check strYearTable26Q before reading from their own quarter tables.
        If str26Q1ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable26Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable26Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 2 of 26Q, read from column 3.
        str26Q2ReturnType = ""
        If (sprStatus_Sheet1.Cells(3, 3).Value = True) Then
            str26Q2ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(2, 3).Value = True) Then
            str26Q2ReturnType = "Original"
        End If
        If str26Q2ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable26Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable26Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 3 of 26Q, read from column 4.
        str26Q3ReturnType = ""
        If (sprStatus_Sheet1.Cells(3, 4).Value = True) Then
            str26Q3ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(2, 4).Value = True) Then
            str26Q3ReturnType = "Original"
        End If
        If str26Q3ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable26Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable26Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 4 of 26Q, read from column 5.
        str26Q4ReturnType = ""
        If (sprStatus_Sheet1.Cells(3, 5).Value = True) Then
            str26Q4ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(2, 5).Value = True) Then
            str26Q4ReturnType = "Original"
        End If
        If str26Q4ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable26Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                      " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                      " From " & strTable26Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                               " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If

        ' 27Q uses grid rows 4 (Original) and 5 (Revised). Its four quarters are checked against
        ' strYearTable27Q.
        str27Q1ReturnType = ""
        If (sprStatus_Sheet1.Cells(5, 2).Value = True) Then
            str27Q1ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(4, 2).Value = True) Then
            str27Q1ReturnType = "Original"
        End If
        If str27Q1ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 2 of 27Q, read from column 3.
        str27Q2ReturnType = ""
        If (sprStatus_Sheet1.Cells(5, 3).Value = True) Then
            str27Q2ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(4, 3).Value = True) Then
            str27Q2ReturnType = "Original"
        End If
        If str27Q2ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 3 of 27Q, read from column 4.
        str27Q3ReturnType = ""
        If (sprStatus_Sheet1.Cells(5, 4).Value = True) Then
            str27Q3ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(4, 4).Value = True) Then
            str27Q3ReturnType = "Original"
        End If
        If str27Q3ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 4 of 27Q, read from column 5.
        str27Q4ReturnType = ""
        If (sprStatus_Sheet1.Cells(5, 5).Value = True) Then
            str27Q4ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(4, 5).Value = True) Then
            str27Q4ReturnType = "Original"
        End If
        If str27Q4ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27Q) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, SectionCode " &
                     " From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By SectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If


        ' 27EQ uses grid rows 6 (Original) and 7 (Revised) and checks strYearTable27EQ.
        str27EQ1ReturnType = ""
        If (sprStatus_Sheet1.Cells(7, 2).Value = True) Then
            str27EQ1ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(6, 2).Value = True) Then
            str27EQ1ReturnType = "Original"
        End If
        If str27EQ1ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27EQ) = True Then
            ' For 27EQ tables the CollectionCode column is copied into SectionCode, so collection
            ' codes and deduction section codes share one column from here on.
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, CollectionCode " &
                     " From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By CollectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 2 of 27EQ, read from column 3.
        str27EQ2ReturnType = ""
        If (sprStatus_Sheet1.Cells(7, 3).Value = True) Then
            str27EQ2ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(6, 3).Value = True) Then
            str27EQ2ReturnType = "Original"
        End If
        If str27EQ2ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27EQ) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, CollectionCode " &
                     " From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By CollectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 3 of 27EQ, read from column 4.
        str27EQ3ReturnType = ""
        If (sprStatus_Sheet1.Cells(7, 4).Value = True) Then
            str27EQ3ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(6, 4).Value = True) Then
            str27EQ3ReturnType = "Original"
        End If
        If str27EQ3ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27EQ) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, CollectionCode " &
                     " From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By CollectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If
        ' Quarter 4 of 27EQ, read from column 5, the last of the sixteen grid checks.
        str27EQ4ReturnType = ""
        If (sprStatus_Sheet1.Cells(7, 5).Value = True) Then
            str27EQ4ReturnType = "Revised"
        ElseIf (sprStatus_Sheet1.Cells(6, 5).Value = True) Then
            str27EQ4ReturnType = "Original"
        End If
        If str27EQ4ReturnType <> "" And GalreRen_TDS.CheckTableExist(strYearTable27EQ) = True Then
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                     " (AssesseeNo,FY,SectionCode) Select Distinct AssesseeNo, @FY, CollectionCode " &
                     " From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
                     " And IfNull(UpdationMode,'') Not IN ('Delete') " &
                     " Order By CollectionCode"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            cmd.Parameters.AddWithValue("@FY", lblFY.Text)
            cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
            cmd.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)
            cmd.ExecuteNonQuery()
            cmd = Nothing
        End If


        ' This removes the duplicates the per-quarter inserts can create, and drops NULL or empty
        ' codes. For example, "194C" staged from both 24Q quarter 1 and 26Q quarter 2 comes back
        ' as one row.
        strSQL = "Select Distinct AssesseeNo,FY,SectionCode From TDS_TDSTCSSummary_3CD " &
               "Where AssesseeNo = @AssesseeNo And FY = @FY And IfNull(SectionCode,'') <> ''"
        ' The whole distinct set is copied into memory in dt1 before the staging rows are deleted,
        ' so this read must stay ahead of the delete below.
        da = New MySql.Data.MySqlClient.MySqlDataAdapter(strSQL, GalreRen_TDS.cnTPTDSMySql)
        da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        da.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)
        Dim dt1 As New DataTable
        da.Fill(dt1)
        ' Removes all staging rows for the assessee and year. After the loop, the table holds only
        ' the rows re-inserted from dt1.
        strSQL = "Delete From TDS_TDSTCSSummary_3CD Where AssesseeNo = @AssesseeNo And FY = @FY"
        cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
        cmd.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
        cmd.Parameters.AddWithValue("@FY", lblFY.Text)
        cmd.ExecuteNonQuery()
        cmd = Nothing

        Dim strSectionSrl As String
        Dim strSection As String
        Dim NatureOfPayment As String
        DataGateway.CheckDatabaseConnection()
        ' Each distinct staged code becomes exactly one final row. If dt1 is empty, the table is
        ' left with no rows for this assessee and year.
        For Each row As DataRow In dt1.Rows
            strSectionSrl = row.Item("SectionCode").ToString

            ' A code containing a hyphen is split on it. The first piece becomes the section and
            ' the second piece becomes the nature of payment. For "A-B" this gives section "A" and
            ' nature "B". For "A-B-C" the third piece "C" is dropped.
            If strSectionSrl.Contains("-") Then
                Dim words As String() = strSectionSrl.Split(New Char() {"-"c})
                strSection = words(0)
                NatureOfPayment = words(1)
            Else
                ' A code without a hyphen is stored unchanged as the section. Only the three codes
                ' tested below get a fixed description; every other such code gets no description.
                strSection = strSectionSrl
                NatureOfPayment = Nothing
                ' The exact match is case-sensitive under VB's default text comparison, so "92a"
                ' would not receive the description.
                If strSectionSrl = "92A" Then
                    NatureOfPayment = "Payment to Govt. Employees other than Union Govt. Employees."
                ElseIf strSectionSrl = "92B" Then
                    NatureOfPayment = "Payment of Employees other than Govt. Employees."
                ElseIf strSectionSrl = "92C" Then
                    NatureOfPayment = "Payments made to Union Govt. employees."
                End If
            End If

            ' The final rows carry the split section and its description in place of the raw
            ' staged code.
            strSQL = "Insert INTO TDS_TDSTCSSummary_3CD " &
                              " (AssesseeNo,FY,SectionCode,NatureOfPayment) Values (@AssesseeNo, @FY, @SectionCode, @NatureOfPayment)"
            DataGateway.CheckDatabaseConnection()
            cmd = New MySql.Data.MySqlClient.MySqlCommand(strSQL, GalreRen_TDS.cnTPTDSMySql)
            ' AssesseeNo and FY come from the read-back row. The filter on the read makes them
            ' equal to the label values used in the deletes.
            cmd.Parameters.AddWithValue("@AssesseeNo", row.Item("AssesseeNo").ToString)
            cmd.Parameters.AddWithValue("@FY", row.Item("FY").ToString)
            cmd.Parameters.AddWithValue("@SectionCode", strSection)
            ' Codes with no description are stored as an empty string instead of Nothing.
            cmd.Parameters.AddWithValue("@NatureOfPayment", If(NatureOfPayment, String.Empty))
            cmd.ExecuteNonQuery()
            cmd = Nothing
        Next
' Normal exit point. The error handler also returns here through Resume after showing its message.
exit_Renamed:
        Exit Sub
err_Renamed:
        ' Shows the method name and the runtime error text. Statements already executed before the
        ' error are not undone.
        MsgBox("Error at frmTDSReportFor3CD : InsertDistinctSectionFromEachForm " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and continues at exit_Renamed, so the caller sees a
        ' normal return rather than an exception.
        Resume exit_Renamed
    End Sub


End Class
