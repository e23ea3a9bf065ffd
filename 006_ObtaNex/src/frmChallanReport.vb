' Builds a per-challan report for the chosen form, year, quarter and return type. The view button
' picks one SQL query by form. Each query sums the deductions tagged to each challan and subtracts
' them from the challan's tax to give a balance. The result is bound to the sprChallan grid, and
' the change handler then colours the rows by balance. A second button marks rows that share the
' same deposit details in pink, and the picture box exports the grid. The load handler fills the
' year list and copies the look, deductor name and TAN from frmAssesseeIndex, so that form must
' already hold them.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Public Class frmChallanReport

    Private Sub btnViewData_Click(sender As Object, e As EventArgs) Handles btnViewData.Click
        ' Each of the four choices feeds a table name or a filter below, so an empty one stops
        ' here before any query is built.
        If cboTY.Text = "" Or cboReturnType.Text = "" Or cboQuater.Text = "" Or cboForm.Text = "" Then
            ShowErrorMessage("Please Select option from dropdown list")
            Exit Sub
        End If
        ' strSqll stays Nothing unless a form branch below finds both of its tables, and the load
        ' step at the end checks for that.
        Dim strSqll As String
        Dim strTable26QChallan As String
        Dim strTable26QTDS As String
        Dim strTable24QChallan As String
        Dim strTable24QTDS As String
        Dim strTable27QChallan As String
        Dim strTable27QTDS As String
        Dim strTable27EQChallan As String
        Dim strTable27EQTDS As String
        ' The returns keep their challans in TDS_ComputationChallan and their deductions in one
        ' table per form and year (the year as it stands), the quarter in a column of each.
        ' Return type goes inside a quoted MySQL literal, so backslashes and single quotes are
        ' doubled first.
        Dim strReturnType As String = cboReturnType.Text.Replace("\", "\\").Replace("'", "''")

        ' Only one branch can match cboForm.Text, so at most one query is built. The deduction
        ' table for 24Q is the salary table with the year text appended to its name.
        If cboForm.Text = "24Q" Then
            strTable24QChallan = "TDS_ComputationChallan"
            strTable24QTDS = "TDS_SalaryTDSTransaction_" & cboTY.Text

            ' Both tables must exist before the query is built. In the FROM clause the deduction
            ' table name is wrapped in backticks when blnIsMySql is set and in square brackets
            ' otherwise, so the same SQL text serves either database.
            If CheckTableExist(strTable24QChallan) = True And CheckTableExist(strTable24QTDS) = True Then
                ' For 24Q the balance is TDS + Surcharge + EduCess minus the deductions booked
                ' against the challan. Interest, fees and other amounts are left out. The LEFT JOIN
                ' keeps challans with no deductions, and COALESCE makes their utilized amount 0.
                ' For example, 10000 + 0 + 400 with 9000 used leaves 1400.
                strSqll = "SELECT 
    C.ChallanID, 
    (C.TDS + C.Surcharge + C.EduCess) AS TDSAmount, 
    C.Interest, 
    C.Fees, 
    C.Other, 
    C.TotalTaxDeposited AS ChallanAmount, 
    C.ModeOfDeposite, 
    C.BSRCode, 
    C.ChallanNo, 
    C.DateOfDeposit, 
    C.MinorHead, 
    COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, 
    ((C.TDS + C.Surcharge + C.EduCess) - COALESCE(T.UtilizedAmount,0)) AS BalanceAmount
FROM " & strTable24QChallan & " C
LEFT JOIN (
    SELECT TagedChallanID, 
           SUM(TotalTDS) AS UtilizedAmount
    FROM " & If(blnIsMySql, "`" & strTable24QTDS & "`", "[" & strTable24QTDS & "]") & "
    WHERE AssesseeNo = " & lnAssesseeNo & " AND Quarter = '" & cboQuater.Text & "' 
      AND ReturnType = '" & strReturnType & "'
    GROUP BY TagedChallanID
) T ON C.ChallanID = T.TagedChallanID
WHERE C.AssesseeNo = " & lnAssesseeNo & "  AND C.ReturnType = '" & strReturnType & "'
 AND C.FormType = '24Q' AND C.FY = '" & cboTY.Text & "' AND C.Quarter = '" & cboQuater.Text & "'
ORDER BY C.DateOfDeposit"
            Else
                ' Only a message is shown here. strSqll stays Nothing, so the load step also
                ' reports that no data was found.
                ShowErrorMessage("Form 24Q Table not found for selected quater.")
            End If
        End If

        ' 26Q reads the non-salary deduction table for the chosen year.
        If cboForm.Text = "26Q" Then
            strTable26QChallan = "TDS_ComputationChallan"
            strTable26QTDS = "TDS_NonSalaryTDSTransaction_" & cboTY.Text

            If CheckTableExist(strTable26QChallan) = True And CheckTableExist(strTable26QTDS) = True Then
                ' For 26Q only the TDS column counts toward the balance, and the quarter's
                ' deductions link to the challan by TagedChallanID.
                strSqll = "SELECT 
    C.ChallanID, 
    C.TDS, 
    C.Interest, 
    C.Fees, 
    C.Other, 
    C.TotalTaxDeposited AS ChallanAmount, 
    C.ModeOfDeposite, 
    C.BSRCode, 
    C.ChallanNo, 
    C.DateOfDeposit, 
    C.MinorHead, 
    COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, 
    C.TDS - COALESCE(T.UtilizedAmount,0) AS BalanceAmount
FROM " & strTable26QChallan & " C
LEFT JOIN (
   SELECT TagedChallanID, 
          SUM(TotalTDS) AS UtilizedAmount
   FROM " & If(blnIsMySql, "`" & strTable26QTDS & "`", "[" & strTable26QTDS & "]") & "
  WHERE AssesseeNo = " & lnAssesseeNo & " AND Quarter = '" & cboQuater.Text & "'
    AND ReturnType = '" & strReturnType & "'
   GROUP BY TagedChallanID
) T ON C.ChallanID = T.TagedChallanID
WHERE C.AssesseeNo = " & lnAssesseeNo & "  AND C.ReturnType = '" & strReturnType & "'
 AND C.FormType = '26Q' AND C.FY = '" & cboTY.Text & "' AND C.Quarter = '" & cboQuater.Text & "'
 ORDER BY C.DateOfDeposit"
            Else
                ShowErrorMessage("Form 26Q Table not found for selected quater.")
            End If
        End If

        ' 27EQ builds its table name from the non-salary TCS table and the chosen year.
        If cboForm.Text = "27EQ" Then
            strTable27EQChallan = "TDS_ComputationChallan"
            strTable27EQTDS = "TDS_NonSalaryTCSTransaction_" & cboTY.Text

            If CheckTableExist(strTable27EQChallan) = True And CheckTableExist(strTable27EQTDS) = True Then
                ' 27EQ collects tax: the challan's TDS column holds the tax collected, and the
                ' collections are kept in the TCS table.
                strSqll = "SELECT 
    C.ChallanID, 
    C.TDS, 
    C.Interest, 
    C.Fees, 
    C.Other, 
    C.TotalTaxDeposited AS ChallanAmount, 
    C.ModeOfDeposite, 
    C.BSRCode, 
    C.ChallanNo, 
    C.DateOfDeposit, 
    C.MinorHead, 
    COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, 
    C.TDS - COALESCE(T.UtilizedAmount,0) AS BalanceAmount
FROM " & strTable27EQChallan & " C
LEFT JOIN (
   SELECT TagedChallanID, 
          SUM(TotalTDS) AS UtilizedAmount
   FROM " & If(blnIsMySql, "`" & strTable27EQTDS & "`", "[" & strTable27EQTDS & "]") & "
   WHERE AssesseeNo = " & lnAssesseeNo & " AND Quarter = '" & cboQuater.Text & "' 
    AND ReturnType = '" & strReturnType & "'
   GROUP BY TagedChallanID
) T ON C.ChallanID = T.TagedChallanID
WHERE C.AssesseeNo = " & lnAssesseeNo & "  AND C.ReturnType = '" & strReturnType & "'
 AND C.FormType = '27EQ' AND C.FY = '" & cboTY.Text & "' AND C.Quarter = '" & cboQuater.Text & "'
ORDER BY C.DateOfDeposit"
            Else
                ShowErrorMessage("Form 27EQ Table not found for selected quater.")
            End If
        End If

        If cboForm.Text = "27Q" Then
            strTable27QChallan = "TDS_ComputationChallan"
            strTable27QTDS = "TDS_NonResidentTDSTransaction_" & cboTY.Text

            If CheckTableExist(strTable27QChallan) = True And CheckTableExist(strTable27QTDS) = True Then
                ' 27Q reads the non-resident deduction table and, like 26Q, nets only the TDS
                ' column. For example, TDS of 5000 with 3000 tagged in the quarter gives a balance
                ' of 2000.
                strSqll = "SELECT 
    C.ChallanID, 
    C.TDS, 
    C.Interest, 
    C.Fees, 
    C.Other, 
    C.TotalTaxDeposited AS ChallanAmount, 
    C.ModeOfDeposite, 
    C.BSRCode, 
    C.ChallanNo, 
    C.DateOfDeposit, 
    C.MinorHead, 
    COALESCE(T.UtilizedAmount,0) AS UtilizedAmount, 
    C.TDS - COALESCE(T.UtilizedAmount,0) AS BalanceAmount
FROM " & strTable27QChallan & " C
LEFT JOIN (
   SELECT TagedChallanID, 
          SUM(TotalTDS) AS UtilizedAmount
   FROM " & If(blnIsMySql, "`" & strTable27QTDS & "`", "[" & strTable27QTDS & "]") & "
   WHERE AssesseeNo = " & lnAssesseeNo & " AND Quarter = '" & cboQuater.Text & "' 
     AND ReturnType = '" & strReturnType & "'
   GROUP BY TagedChallanID
) T ON C.ChallanID = T.TagedChallanID
WHERE C.AssesseeNo = " & lnAssesseeNo & " AND C.ReturnType = '" & strReturnType & "'
 AND C.FormType = '27Q' AND C.FY = '" & cboTY.Text & "' AND C.Quarter = '" & cboQuater.Text & "'
ORDER BY C.DateOfDeposit"
            Else
                ShowErrorMessage("Form 27Q Table not found for selected quater.")
            End If
        End If

        ' GetTable is called only when a query was built, so a missing table and an empty result
        ' both end in the same "Data not found" message.
        Dim DT As DataTable = If(strSqll Is Nothing, Nothing, GetTable(strSqll))
        If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
            sprChallan.DataSource = DT
            ShowMessage("Data load successfully.")
            ' The change handler is called with Nothing arguments to colour the newly bound rows.
            ' It never reads its arguments, so this is allowed.
            sprChallan_Change(Nothing, Nothing)
        Else
            ShowErrorMessage("Data not found")
        End If
    End Sub

    Private Sub frmChallanReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Year choices come from strFYList. The chosen year text later becomes part of the
        ' deduction table names.
        cboTY.Items.AddRange(strFYList)
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage : Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage : Panel2.BackgroundImageLayout = ImageLayout.Stretch
        Me.Text = Me.Text & "- " & strAssesseeName
        lblDeductorName.Text = strAssesseeName & "   [" & frmAssesseeIndex.txtTAN.Text & "]"
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' The whole grid is exported as it is shown, including any row colours applied by the
        ' other handlers.
        ExportSpreadsheetToExcel(sprChallan)
    End Sub


    ''' <summary>
    ''' Marks duplicate challans. Rows are compared on columns 5, 7, 8 and 9. In the order the query
    ''' selects them, these are the challan amount, BSR code, challan number and deposit date. The
    ''' amount columns are left out of the key.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The dictionary maps each key to the first row index that had it. This handler only adds
        ' pink. The change handler repaints every row green or transparent, which clears the pink.
        Dim dict As New Dictionary(Of String, Integer)()

        For i As Integer = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' Create a composite key using multiple columns
            Dim key As String = Trim(sprChallan_Sheet1.Cells(i, 5).Text) & "|" & Trim(sprChallan_Sheet1.Cells(i, 7).Text) & "|" & Trim(sprChallan_Sheet1.Cells(i, 8).Text) & "|" & Trim(sprChallan_Sheet1.Cells(i, 9).Text)

            ' Rows whose four cells are all blank are skipped, so empty rows are not reported as
            ' duplicates of one another.
            If key.Replace("|", "") <> "" Then
                If dict.ContainsKey(key) Then
                    ' Duplicate row found
                    sprChallan_Sheet1.Rows(i).BackColor = Color.LightPink
                    ' The first row stored for the key is coloured as well. With matching rows at
                    ' 0, 2 and 5, row 0 is recoloured twice and all three rows end up pink.
                    sprChallan_Sheet1.Rows(dict(key)).BackColor = Color.LightPink
                Else
                    dict.Add(key, i)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Column 12 is BalanceAmount in the query order. A challan with tax still unused turns light
    ''' green, and every other row is set back to transparent. For example, a balance of 1400 gives
    ''' green, while 0 or a negative balance gives transparent.
    ''' </summary>
    Private Sub sprChallan_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles sprChallan.Change
        If sprChallan_Sheet1.NonEmptyRowCount > 0 Then
            For intLoop As Int16 = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                With sprChallan_Sheet1
                    If Val(.Cells(intLoop, 12).Value) > 0 Then
                        .Rows(intLoop).BackColor = Color.LightGreen
                    Else
                        .Rows(intLoop).BackColor = Color.Transparent
                    End If
                End With

            Next intLoop
        End If
    End Sub
End Class
