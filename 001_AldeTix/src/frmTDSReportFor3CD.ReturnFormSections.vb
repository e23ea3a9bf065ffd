' Rebuilds the list of section codes held in TDS_TDSTCSSummary_3CD for one assessee and financial
' year, taking them from the quarterly return tables of the 24Q, 26Q, 27Q and 27EQ forms. For each
' form and quarter, a pair of ticked cells in the status grid picks either Revised or Original
' return rows. The distinct codes from those rows are staged in the summary table. They are then
' read back, the table is cleared, and each code is written again with its section and nature of
' payment split apart. The work depends on fields shared across the partial class: the cnTPTDS
' connection, the assessee and year labels, and the per-form table names.
Imports AldeTix.DataGeneral
Imports AldeTix.DataGateway
Imports AldeTix.FBA
Imports System.Data.SqlClient
Imports SPDBTools
Imports CrystalDecisions.CrystalReports.Engine
Imports TaxPro_TDS.DownloadUploadLedger
Imports TaxProUpdate

Partial Public Class frmTDSReportFor3CD
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Runs in three phases that must stay in this order: clear and stage, read back distinct codes,
  ''' then clear and reinsert split rows. The summary table ends up holding only the final split
  ''' rows for this assessee and year.
  ''' </summary>
  Private Sub InsertDistinctSectionFromEachForm()
    ' Any runtime error jumps to ErrorHandler, which shows a message and leaves through ExitPoint.
    ' Statements that already ran are not undone, so the table may be left empty or only partly
    ' filled.
    On Error GoTo ErrorHandler

    Dim cmdTmp As New SqlCommand
    Dim adpTmp As New SqlDataAdapter
    Dim dtbTmp As New DataTable

    ' strSQL27Q is also reused for the 27EQ statements further down.
    Dim strSQL24Q, strSQL26Q, strSQL27Q As String

    ' CheckDatabaseConnection is called before each command that runs on cnTPTDS.
    CheckDatabaseConnection()

    ' Removes earlier rows for this assessee and year so that the staged codes come only from the
    ' returns selected in this run.
    strSQL24Q = "Delete From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"

    CheckDatabaseConnection()

    cmdTmp = New SqlCommand(strSQL24Q, cnTPTDS)
    cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
    cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)

    cmdTmp.ExecuteNonQuery()
    cmdTmp = Nothing

    ' Section holds the raw code read back from the staging rows, and NatureOfPayment holds the
    ' text derived from it in the final loop.
    Dim Section, NatureOfPayment As String

    str24Q1ReturnType = ""
    ' Each grid column from 2 to 5 serves one quarter, and rows 0/1, 2/3, 4/5 and 6/7 serve 24Q,
    ' 26Q, 27Q and 27EQ. Row 1 (Revised) is tested before row 0 (Original), so Revised wins when
    ' both are ticked. When neither is ticked the string stays empty and the quarter is skipped.
    If sprStatus_Sheet1.Cells(1, 2).Value = True Then
      str24Q1ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(0, 2).Value = True Then
      str24Q1ReturnType = "Original"
    End If

    ' Uses And rather than AndAlso, so CheckTableExist runs even when no return type was chosen.
    ' Rows are inserted only when both conditions hold.
    If str24Q1ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
      ' The table name has to be concatenated because SQL parameters cannot name tables. Rows
      ' marked 'Delete' in UpdationMode are excluded, and ISNULL lets rows with a NULL mode
      ' through. DISTINCT works only within this one quarter, so a code found in several quarters
      ' is staged several times until the read-back below merges the copies.
      strSQL24Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
       "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable24Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
       " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL24Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      ' Restricts the copy to rows of the chosen return, either "Revised" or "Original".
      cmdTmp.Parameters.AddWithValue("@ReturnType", str24Q1ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Second quarter of 24Q, read from column 3 and using the same Revised-over-Original rule.
    str24Q2ReturnType = ""
    If sprStatus_Sheet1.Cells(1, 3).Value = True Then
      str24Q2ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(0, 3).Value = True Then
      str24Q2ReturnType = "Original"
    End If

    If str24Q2ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
      strSQL24Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable24Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL24Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str24Q2ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Third quarter of 24Q, read from column 4.
    str24Q3ReturnType = ""
    If sprStatus_Sheet1.Cells(1, 4).Value = True Then
      str24Q3ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(0, 4).Value = True Then
      str24Q3ReturnType = "Original"
    End If

    If str24Q3ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
      strSQL24Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable24Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL24Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str24Q3ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Fourth quarter of 24Q, read from column 5.
    str24Q4ReturnType = ""
    If sprStatus_Sheet1.Cells(1, 5).Value = True Then
      str24Q4ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(0, 5).Value = True Then
      str24Q4ReturnType = "Original"
    End If

    If str24Q4ReturnType <> "" And CheckTableExist(strYearTable24Q) Then
      strSQL24Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable24Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL24Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str24Q4ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' 26Q uses grid rows 2 (Original) and 3 (Revised), starting again with the first quarter in
    ' column 2.
    str26Q1ReturnType = ""
    If sprStatus_Sheet1.Cells(3, 2).Value = True Then
      str26Q1ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(2, 2).Value = True Then
      str26Q1ReturnType = "Original"
    End If

    ' Existence is checked against strYearTable26Q, while rows are read from the per-quarter
    ' strTable26Q1.
    If str26Q1ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
      strSQL26Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable26Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL26Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str26Q1ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Second quarter of 26Q, read from column 3.
    str26Q2ReturnType = ""
    If sprStatus_Sheet1.Cells(3, 3).Value = True Then
      str26Q2ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(2, 3).Value = True Then
      str26Q2ReturnType = "Original"
    End If

    If str26Q2ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
      strSQL26Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable26Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL26Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str26Q2ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Third quarter of 26Q, read from column 4.
    str26Q3ReturnType = ""
    If sprStatus_Sheet1.Cells(3, 4).Value = True Then
      str26Q3ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(2, 4).Value = True Then
      str26Q3ReturnType = "Original"
    End If

    If str26Q3ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
      strSQL26Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable26Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL26Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str26Q3ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Fourth quarter of 26Q, read from column 5.
    str26Q4ReturnType = ""
    If sprStatus_Sheet1.Cells(3, 5).Value = True Then
      str26Q4ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(2, 5).Value = True Then
      str26Q4ReturnType = "Original"
    End If

    If str26Q4ReturnType <> "" And CheckTableExist(strYearTable26Q) Then
      strSQL26Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable26Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL26Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str26Q4ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' 27Q uses grid rows 4 (Original) and 5 (Revised).
    str27Q1ReturnType = ""
    If sprStatus_Sheet1.Cells(5, 2).Value = True Then
      str27Q1ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(4, 2).Value = True Then
      str27Q1ReturnType = "Original"
    End If

    ' Same staging insert as the earlier forms, reading from the 27Q quarter tables.
    If str27Q1ReturnType <> "" And CheckTableExist(strYearTable27Q) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable27Q1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27Q1ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Second quarter of 27Q, read from column 3.
    str27Q2ReturnType = ""
    If sprStatus_Sheet1.Cells(5, 3).Value = True Then
      str27Q2ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(4, 3).Value = True Then
      str27Q2ReturnType = "Original"
    End If

    If str27Q2ReturnType <> "" And CheckTableExist(strYearTable27Q) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable27Q2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27Q2ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Third quarter of 27Q, read from column 4.
    str27Q3ReturnType = ""
    If sprStatus_Sheet1.Cells(5, 4).Value = True Then
      str27Q3ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(4, 4).Value = True Then
      str27Q3ReturnType = "Original"
    End If

    If str27Q3ReturnType <> "" And CheckTableExist(strYearTable27Q) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable27Q3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27Q3ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Fourth quarter of 27Q, read from column 5.
    str27Q4ReturnType = ""
    If sprStatus_Sheet1.Cells(5, 5).Value = True Then
      str27Q4ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(4, 5).Value = True Then
      str27Q4ReturnType = "Original"
    End If

    If str27Q4ReturnType <> "" And CheckTableExist(strYearTable27Q) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, SectionCode  From " & strTable27Q4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By SectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27Q4ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' 27EQ uses grid rows 6 (Original) and 7 (Revised).
    str27EQ1ReturnType = ""
    If sprStatus_Sheet1.Cells(7, 2).Value = True Then
      str27EQ1ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(6, 2).Value = True Then
      str27EQ1ReturnType = "Original"
    End If

    If str27EQ1ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then
      ' The 27EQ tables supply CollectionCode, which is stored in the SectionCode column so that
      ' all four forms feed the same read-back below.
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, CollectionCode  From " & strTable27EQ1 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By CollectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27EQ1ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Second quarter of 27EQ, read from column 3.
    str27EQ2ReturnType = ""
    If sprStatus_Sheet1.Cells(7, 3).Value = True Then
      str27EQ2ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(6, 3).Value = True Then
      str27EQ2ReturnType = "Original"
    End If

    If str27EQ2ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, CollectionCode  From " & strTable27EQ2 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By CollectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27EQ2ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Third quarter of 27EQ, read from column 4.
    str27EQ3ReturnType = ""
    If sprStatus_Sheet1.Cells(7, 4).Value = True Then
      str27EQ3ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(6, 4).Value = True Then
      str27EQ3ReturnType = "Original"
    End If

    If str27EQ3ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, CollectionCode  From " & strTable27EQ3 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By CollectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27EQ3ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    ' Fourth quarter of 27EQ, read from column 5.
    str27EQ4ReturnType = ""
    If sprStatus_Sheet1.Cells(7, 5).Value = True Then
      str27EQ4ReturnType = "Revised"
    ElseIf sprStatus_Sheet1.Cells(6, 5).Value = True Then
      str27EQ4ReturnType = "Original"
    End If

    If str27EQ4ReturnType <> "" And CheckTableExist(strYearTable27EQ) Then
      strSQL27Q = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode) " &
        "Select Distinct AssesseeNo, @FY, CollectionCode  From " & strTable27EQ4 & " Where AssesseeNo = @AssesseeNo And ReturnType=@ReturnType" &
        " And Isnull(UpdationMode,'') Not IN ('Delete') " &
       " Order By CollectionCode"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL27Q, cnTPTDS)
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
      cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)
      cmdTmp.Parameters.AddWithValue("@ReturnType", str27EQ4ReturnType)

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing
    End If

    Dim adpTmp1 As SqlDataAdapter
    Dim dtbTmp1 As New DataTable
    Dim strSQL, strSection As String

    ' DISTINCT merges codes repeated across quarters and forms. For example, a code staged from
    ' 24Q quarters 1 and 3 and from 26Q quarter 2 comes back as a single row. Rows with a NULL or
    ' empty code are dropped here.
    strSQL = "Select Distinct AssesseeNo,FY,SectionCode From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY And IsNull(SectionCode,'') <> ''"

    adpTmp1 = New SqlDataAdapter(strSQL, cnTPTDS)
    adpTmp1.SelectCommand.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
    adpTmp1.SelectCommand.Parameters.AddWithValue("@FY", lblFY.Text)

    ' After this Fill, dtbTmp1 is the only copy of the staged codes, so it has to be filled before
    ' the delete that follows.
    adpTmp1.Fill(dtbTmp1)

    ' Clears the staged rows so that the table keeps only the split rows written by the loop.
    ' Without this delete, each code would appear twice: once unsplit and once split.
    strSQL = "Delete From [TDS_TDSTCSSummary_3CD] Where AssesseeNo = @AssesseeNo And FY = @FY"

    cmdTmp = New SqlCommand(strSQL, cnTPTDS)
    cmdTmp.Parameters.AddWithValue("@AssesseeNo", lblAssesseeNo.Text)
    cmdTmp.Parameters.AddWithValue("@FY", lblFY.Text)

    cmdTmp.ExecuteNonQuery()
    cmdTmp = Nothing

    CheckDatabaseConnection()

    ' When no return was selected or no codes were found, the loop does not run and the table
    ' stays empty for this assessee and year.
    For j As Integer = 0 To dtbTmp1.Rows.Count - 1

      Dim dr As DataRow
      dr = dtbTmp1.Rows(j)
      strSection = ""
      NatureOfPayment = Nothing
      Section = dr("SectionCode").ToString

      ' A hyphenated code is split at its hyphens. Index 0 becomes the section and index 1 becomes
      ' the nature of payment, so "A-B-C" gives section "A" and nature "B", and any text after a
      ' second hyphen is dropped.
      If Section.Contains("-") Then
        strSection = Section.Split("-"c)(0)
        NatureOfPayment = Section.Split("-"c)(1)
      Else
        strSection = Section
        ' Without a hyphen, the whole code is the section. Only 92A, 92B and 92C get a fixed
        ' nature of payment; any other code leaves NatureOfPayment as Nothing.
        If Section = "92A" Then
          NatureOfPayment = "Payment to Govt. Employees other than Union Govt. Employees."
        ElseIf Section = "92B" Then
          NatureOfPayment = "Payment of Employees other than Govt. Employees."
        ElseIf Section = "92C" Then
          NatureOfPayment = "Payments made to Union Govt. employees."
        End If
      End If

      strSQL = "Insert INTO [TDS_TDSTCSSummary_3CD]  (AssesseeNo,FY,SectionCode,NatureOfPayment) " &
        "Values (@AssesseeNo, @FY, @SectionCode, @NatureOfPayment)"

      CheckDatabaseConnection()

      cmdTmp = New SqlCommand(strSQL, cnTPTDS)
      ' Uses the values read back from the staging rows, which match the label values used in the
      ' earlier filters.
      cmdTmp.Parameters.AddWithValue("@AssesseeNo", dr("AssesseeNo").ToString)
      cmdTmp.Parameters.AddWithValue("@FY", dr("FY").ToString)
      cmdTmp.Parameters.AddWithValue("@SectionCode", strSection)
      ' A code with no derived nature is stored as an empty string, not NULL.
      cmdTmp.Parameters.AddWithValue("@NatureOfPayment", If(NatureOfPayment, ""))

      cmdTmp.ExecuteNonQuery()
      cmdTmp = Nothing

    Next

' Reached both on normal completion and after the error handler runs.
ExitPoint:
    Exit Sub
ErrorHandler:
    ' Names the form and method so that the message shows where Err.Description came from.
    MsgBox("Error at frmTDSReportFor3CD : InsertDistinctSectionFromEachForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume ExitPoint
  End Sub


End Class
