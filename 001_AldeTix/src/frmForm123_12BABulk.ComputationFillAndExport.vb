' Rebuilds the bulk perquisite tables for one assessee and FY from the annual salary transaction
' table, and exports one 12BA report for each master grid row. The fill deletes the assessee's
' detail rows and then the master rows. For each source employee it saves a master row, reads that
' row's LinkId back by SrNo, and saves 21 detail rows under that LinkId. SQL Server and MySQL have
' separate paths that build the same rows. The export reloads the report file for each grid row,
' lets Populate12BABulk filter it to that row's LinkId, sets A4 size and margins, and writes a PDF
' named from grid columns 1 and 2. The two margin boxes set blnMarginChange, which the preview
' handler reads.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces all master and detail rows for the assessee in lblAssesseeNo and the FY in txtFY.
    ''' Nothing is deleted unless the user answers Yes. SrNo is numbered 1, 2, 3 and so on in the
    ''' source table's ID order, and each number locates the LinkId that the database gives the
    ''' saved master row.
    ''' </summary>
    Private Sub btnFillFromComputation_Click(sender As System.Object, e As System.EventArgs) Handles btnFillFromComputation.Click

        Dim strSql As String
        Dim strEmployee As String
        Dim drEmployeeData As DataRow
        Dim daEmployeeData As SqlDataAdapter
        Dim daEmployeeDataMysql As MySqlDataAdapter
        Dim dtEmployeeData As DataTable
        Dim daEmployee As SqlDataAdapter
        Dim daEmployeeMysql As MySqlDataAdapter
        Dim dtEmployee As DataTable
        Dim drEmployee As DataRow
        Dim cmbEmployeeData As SqlCommandBuilder
        Dim cmbEmployee As MySqlCommandBuilder
        Dim intSrNo As Integer
        Dim dtDetails As DataTable
        Dim drDetails As DataRow
        Dim daDetails As SqlDataAdapter
        Dim intSr As Integer
        Dim intRowNo As Integer
        Dim strSql1 As String
        Dim drReader As SqlDataReader
        Dim drReaderMysql As MySqlDataReader
        Dim LinkId As Integer

        ' Dashes in the FY become underscores so the value can be appended to a table name. This
        ' shared value is set before the Yes/No prompt, so it changes even if the user answers No.
        TaxPro_TDS.strTaxYear = txtFY.Text.Replace("-", "_")
        'Confirmation message
        If MsgBox("This will delete the Table and its related details before filling. DO you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
            ' Both checks run before any delete or query below, and all of those statements use
            ' these two tables.
            CheckForm123_12BABulkMasterTable()
            CheckForm123_12BABulkDetailsTable()
            'Delete Details
            strSql = "Delete From TDS_Form123_12BABulkDetails Where AssesseeNo =" & lblAssesseeNo.Text & " and FY='" & SqlTextLiteral(txtFY.Text) & "' And LinkID IN (Select  LinkId From TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " and FY='" & SqlTextLiteral(txtFY.Text) & "' )"
            ' Details are deleted first because this statement picks its rows through a subquery
            ' on the master table. If the master rows were deleted first, the subquery would match
            ' nothing and the old detail rows would stay.
            Connect.RunSql(strSql)

            'DeleteMaster
            strSql = "Delete From TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " and FY='" & SqlTextLiteral(txtFY.Text) & "'"
            ' The master rows go second, once no detail row can still be found through them.
            Connect.RunSql(strSql)
            'Fetch data from Transaction Table
            If TaxPro_TDS.blnIsMySql = False Then
                ' On SQL Server, a form in the "ObtaNex" namespace reads a table suffixed with the
                ' raw txtFY text. Any other namespace reads the "New" table suffixed with
                ' strTaxYear, where dashes are already underscores. The two empty strings add
                ' nothing to the name.
                strEmployee = If(Me.GetType.Namespace = "ObtaNex", "TDS_AnnualSalaryTDSTransaction_" & txtFY.Text, "TDS_AnnualSalaryTDSTransactionNew_" & TaxPro_TDS.strTaxYear & "" & "")
            Else
                ' On MySQL the name is wrapped in backticks for the FROM clause, and both
                ' namespaces use the underscore form strTaxYear.
                strEmployee = If(Me.GetType.Namespace = "ObtaNex", "`TDS_AnnualSalaryTDSTransaction_", "`TDS_AnnualSalaryTDSTransactionNew_") & TaxPro_TDS.strTaxYear & "`"
            End If
            ' The backticks are trimmed so the existence check gets the bare table name. If the
            ' table is missing, the deletes above have already run, so the assessee has no rows
            ' for this FY and no message is shown.
            If CheckTableExist(strEmployee.Trim("`"c)) = True Then
                If TaxPro_TDS.blnIsMySql = False Then
                    ' After the delete this select normally returns no rows. It still gives
                    ' dtEmployeeData the master columns for NewRow and gives the adapter the
                    ' select command that the command builder needs.
                    strSql = "Select * From TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " and FY='" & txtFY.Text & "'"
                    dtEmployeeData = New DataTable
                    daEmployeeData = New SqlDataAdapter(strSql, TaxPro_TDS.cnTPTDS)
                    daEmployeeData.Fill(dtEmployeeData)
                    ' Only rows with ReturnType 'Original' are taken. Ordering by ID makes SrNo
                    ' follow the source order. The brackets let SQL Server accept the built table
                    ' name.
                    strSql = "Select PAN,EmployeeName,SalaryAndAllow,Perquisites, ProfitInLieu, TDSCurrEmployer,Designation From [" & strEmployee & "] Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = 'Original' Order By ID"
                    dtEmployee = New DataTable
                    daEmployee = New SqlDataAdapter(strSql, TaxPro_TDS.cnTPTDS)
                    daEmployee.Fill(dtEmployee)
                    ' SrNo restarts at 1 on every fill. Because the old master rows were deleted,
                    ' no earlier row for this assessee and FY can share a number with a new one.
                    intSrNo = 1
                    cmbEmployeeData = New SqlCommandBuilder
                    For Each drEmployee In dtEmployee.Rows
                        drEmployeeData = dtEmployeeData.NewRow
                        ' Val turns a blank or non-numeric label into 0, and the same applies to
                        ' the salary and TDS columns below. LinkId is not set here, so its value
                        ' must come from the database.
                        drEmployeeData.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drEmployeeData.Item("FY") = txtFY.Text
                        drEmployeeData.Item("PAN") = drEmployee.Item("PAN").ToString.Trim
                        drEmployeeData.Item("EmployeeName") = drEmployee.Item("EmployeeName").ToString
                        drEmployeeData.Item("IncomeSalary") = Val(drEmployee.Item("SalaryAndAllow").ToString)
                        drEmployeeData.Item("TDSSalary") = Val(drEmployee.Item("TDSCurrEmployer").ToString)
                        drEmployeeData.Item("EmployeeDesignation") = drEmployee.Item("Designation").ToString
                        drEmployeeData.Item("SrNo") = intSrNo
                        dtEmployeeData.Rows.Add(drEmployeeData)
                        ' The master row is saved alone, before its details, because the LinkId
                        ' lookup below reads it back from the database. The builder turns the
                        ' added row into an INSERT.
                        cmbEmployeeData = New SqlCommandBuilder(daEmployeeData)
                        daEmployeeData.Update(dtEmployeeData)
                        ' AcceptChanges marks every row in the table as unchanged, so the next
                        ' Update on this table inserts only the next employee's row.
                        dtEmployeeData.AcceptChanges()

                        'Details
                        daDetails = New SqlDataAdapter
                        dtDetails = New DataTable
                        ' The lookup is by AssesseeNo, FY and SrNo. For example, the third
                        ' employee is saved with SrNo 3, and this query returns the LinkId of that
                        ' row.
                        strSql1 = "Select LinkId from TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & txtFY.Text & "' And SrNo =" & intSrNo.ToString
                        If TaxPro_TDS.blnIsMySql = False Then
                            drReader = GetReader(strSql1)
                            If drReader.Read Then
                                LinkId = Val(drReader.Item("LinkId").ToString)
                            Else
                                ' If no master row is found, LinkId is 0 and the 21 detail rows
                                ' are still saved, under LinkID 0.
                                LinkId = 0
                            End If
                            drReader.Close()
                        Else
                            drReaderMysql = GetReaderMysql(strSql1)
                            If drReaderMysql.Read Then
                                LinkId = Val(drReaderMysql.Item("LinkId").ToString)
                            Else
                                LinkId = 0
                            End If
                            drReaderMysql.Close()
                        End If
                        ' This select supplies the detail table's columns to dtDetails and
                        ' supplies the select command that the command builder below needs.
                        strSql = "Select * From TDS_Form123_12BABulkDetails Where LinkId =" & LinkId.ToString
                        daDetails = New SqlDataAdapter(strSql, TaxPro_TDS.cnTPTDS)
                        daDetails.Fill(dtDetails)

                        intSr = 7
                        intRowNo = 1
                        ' The loop adds exactly 21 detail rows per employee, with SrNo 1 to 21.
                        ' Rows 1 to 18 are fixed labels with zero amounts.
                        Do While intRowNo < 22
                            Dim objResult As Object
                            drDetails = dtDetails.NewRow
                            drDetails.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails.Item("FY") = txtFY.Text
                            drDetails.Item("PAN") = drEmployee.Item("PAN").ToString.Trim
                            drDetails.Item("SrNo") = intRowNo
                            drDetails.Item("LinkID") = LinkId
                            ' Each Case sets the label and the three amounts for one SrNo. Only
                            ' rows 19, 20 and 21 take values from the source row.
                            Select Case intRowNo
                                Case 1
                                    drDetails.Item("Prerequisite") = "Accomodation"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 2
                                    drDetails.Item("Prerequisite") = "Cars/Other automotive"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 3
                                    drDetails.Item("Prerequisite") = "Sweeper,gardener,watchman or personal attendant."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 4
                                    drDetails.Item("Prerequisite") = "Gas,electricity,water"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 5
                                    drDetails.Item("Prerequisite") = "Interest free or concessional loans."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 6
                                    drDetails.Item("Prerequisite") = "Holiday expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 7
                                    drDetails.Item("Prerequisite") = "Free or concessional travel"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 8
                                    drDetails.Item("Prerequisite") = "Free meals"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 9
                                    drDetails.Item("Prerequisite") = "Free education"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 10
                                    drDetails.Item("Prerequisite") = "Gift,vouchers etc."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 11
                                    drDetails.Item("Prerequisite") = "Credit card expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 12
                                    drDetails.Item("Prerequisite") = "Club expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 13
                                    drDetails.Item("Prerequisite") = "Use of movable assets by employees"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 14
                                    drDetails.Item("Prerequisite") = "Trancefer of assets to employees"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 15
                                    drDetails.Item("Prerequisite") = "Value of any other benifit / amenity /service/privilege"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 16
                                    drDetails.Item("Prerequisite") = "Stock options (non qualified options)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 17
                                    drDetails.Item("Prerequisite") = "Contribution by employer to fund and scheme taxable under section 17(2)(vii)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 18
                                    drDetails.Item("Prerequisite") = "Annual accretion by way of interest, dividend etc. to the balance at the credit of fund and scheme referred to in section 17(2)(vii) and taxable under section 17(2)(viia)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 19
                                    drDetails.Item("Prerequisite") = "Other benifits or amenities"
                                    ' Row 19 carries the employee's whole Perquisites value, and
                                    ' Val converts it to a number. The breakdown rows 1 to 18 stay
                                    ' at 0.
                                    objResult = drEmployee.Item("Perquisites")
                                    drDetails.Item("Value") = Val(objResult)
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(objResult)
                                Case 20
                                    drDetails.Item("Prerequisite") = "Total value of perquisites"
                                    ' Row 20 is the total. Rows 1 to 18 are 0, so the total equals
                                    ' row 19. For example, Perquisites of 5000 gives 5000 in both
                                    ' rows, which matches a sum over rows 1 to 19 (18 × 0 + 5000).
                                    drDetails.Item("Value") = Val(drEmployee.Item("Perquisites"))
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(drEmployee.Item("Perquisites"))
                                Case 21
                                    drDetails.Item("Prerequisite") = "Total value of profits in lieu of salery as per sec 17(3)"
                                    ' Row 21 holds ProfitInLieu in both Value and
                                    ' PrerequisiteAmount. Amount stays 0 here, as in every other
                                    ' row.
                                    drDetails.Item("Value") = Val(drEmployee.Item("ProfitInLieu"))
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(drEmployee.Item("ProfitInLieu"))
                                Case Else
                                    drDetails.Item("Prerequisite") = ""
                            End Select
                            dtDetails.Rows.Add(drDetails)
                            intSr = intSr + 3
                            intRowNo = intRowNo + 1
                        Loop
                        ' All 21 detail rows for this employee are inserted in one Update.
                        cmbEmployeeData = New SqlCommandBuilder(daDetails)
                        daDetails.Update(dtDetails)
                        dtDetails.AcceptChanges()

                        ' The counter moves on only after the details are saved, so the next
                        ' lookup finds the next master row.
                        intSrNo = intSrNo + 1
                    Next
                    ' The master grid is reloaded once, after every employee has been saved.
                    LoadForm123_12BABulkMaster()
                Else
                    ' The MySQL path builds the same master and detail rows, with MySQL adapters
                    ' on cnTPTDSMySql.
                    strSql = "Select * From TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " and FY='" & txtFY.Text & "'"
                    dtEmployeeData = New DataTable
                    daEmployeeDataMysql = New MySqlDataAdapter(strSql, TaxPro_TDS.cnTPTDSMySql)
                    daEmployeeDataMysql.Fill(dtEmployeeData)
                    ' strEmployee already has its backticks, so no brackets are added here.
                    strSql = "Select PAN,EmployeeName,SalaryAndAllow,Perquisites, ProfitInLieu, TDSCurrEmployer,Designation From " & strEmployee & " Where AssesseeNo = " & lblAssesseeNo.Text & " And ReturnType = 'Original' Order By ID"
                    dtEmployee = New DataTable
                    daEmployeeMysql = New MySqlDataAdapter(strSql, TaxPro_TDS.cnTPTDSMySql)
                    daEmployeeMysql.Fill(dtEmployee)
                    intSrNo = 1
                    cmbEmployee = New MySqlCommandBuilder
                    For Each drEmployee In dtEmployee.Rows
                        drEmployeeData = dtEmployeeData.NewRow
                        drEmployeeData.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drEmployeeData.Item("FY") = txtFY.Text
                        drEmployeeData.Item("PAN") = drEmployee.Item("PAN").ToString.Trim
                        drEmployeeData.Item("EmployeeName") = drEmployee.Item("EmployeeName").ToString
                        drEmployeeData.Item("IncomeSalary") = Val(drEmployee.Item("SalaryAndAllow").ToString)
                        drEmployeeData.Item("TDSSalary") = Val(drEmployee.Item("TDSCurrEmployer").ToString)
                        drEmployeeData.Item("EmployeeDesignation") = drEmployee.Item("Designation").ToString
                        drEmployeeData.Item("SrNo") = intSrNo
                        dtEmployeeData.Rows.Add(drEmployeeData)
                        ' As in the SQL Server path, each master row is inserted alone, before its
                        ' details, so its LinkId can be read back.
                        cmbEmployee = New MySqlCommandBuilder(daEmployeeDataMysql)
                        daEmployeeDataMysql.Update(dtEmployeeData)
                        dtEmployeeData.AcceptChanges()

                        'Details
                        Dim daDetailsMysql As MySqlDataAdapter
                        Dim dtDetailsMysql As DataTable
                        daDetailsMysql = New MySqlDataAdapter
                        dtDetailsMysql = New DataTable

                        Dim LinkIdMysql As Integer
                        ' The lookup is the same as in the SQL Server path: the saved master row
                        ' is found by SrNo.
                        strSql1 = "Select LinkId from TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & txtFY.Text & "' And SrNo =" & intSrNo.ToString
                        If TaxPro_TDS.blnIsMySql = False Then
                            drReader = GetReader(strSql1)
                            If drReader.Read Then
                                LinkIdMysql = Val(drReader.Item("LinkId").ToString)
                            Else
                                LinkIdMysql = 0
                            End If
                            drReader.Close()
                        Else
                            ' This is the path taken here, because this branch runs only when
                            ' blnIsMySql is True.
                            drReaderMysql = GetReaderMysql(strSql1)
                            If drReaderMysql.Read Then
                                LinkIdMysql = Val(drReaderMysql.Item("LinkId").ToString)
                            Else
                                ' As in the SQL Server path, a missing master row leaves
                                ' LinkIdMysql at 0, and the detail rows are saved under it.
                                LinkIdMysql = 0
                            End If
                            drReaderMysql.Close()
                        End If
                        strSql = "Select * From TDS_Form123_12BABulkDetails Where LinkId =" & LinkIdMysql.ToString
                        daDetailsMysql = New MySqlDataAdapter(strSql, TaxPro_TDS.cnTPTDSMySql)
                        daDetailsMysql.Fill(dtDetailsMysql)

                        intSr = 7
                        intRowNo = 1
                        ' The 21 detail rows match the SQL Server path row for row. A change to
                        ' one path's labels or amounts needs the same change in the other.
                        Do While intRowNo < 22
                            Dim objResult As Object
                            drDetails = dtDetailsMysql.NewRow
                            drDetails.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drDetails.Item("FY") = txtFY.Text
                            drDetails.Item("PAN") = drEmployee.Item("PAN").ToString.Trim
                            drDetails.Item("SrNo") = intRowNo
                            drDetails.Item("LinkID") = LinkIdMysql
                            Select Case intRowNo
                                Case 1
                                    drDetails.Item("Prerequisite") = "Accomodation"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 2
                                    drDetails.Item("Prerequisite") = "Cars/Other automotive"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 3
                                    drDetails.Item("Prerequisite") = "Sweeper,gardener,watchman or personal attendant."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 4
                                    drDetails.Item("Prerequisite") = "Gas,electricity,water"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 5
                                    drDetails.Item("Prerequisite") = "Interest free or concessional loans."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 6
                                    drDetails.Item("Prerequisite") = "Holiday expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 7
                                    drDetails.Item("Prerequisite") = "Free or concessional travel"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 8
                                    drDetails.Item("Prerequisite") = "Free meals"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 9
                                    drDetails.Item("Prerequisite") = "Free education"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 10
                                    drDetails.Item("Prerequisite") = "Gift,vouchers etc."
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 11
                                    drDetails.Item("Prerequisite") = "Credit card expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 12
                                    drDetails.Item("Prerequisite") = "Club expenses"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 13
                                    drDetails.Item("Prerequisite") = "Use of movable assets by employees"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 14
                                    drDetails.Item("Prerequisite") = "Trancefer of assets to employees"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 15
                                    drDetails.Item("Prerequisite") = "Value of any other benifit / amenity /service/privilege"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 16
                                    drDetails.Item("Prerequisite") = "Stock options (non qualified options)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 17
                                    drDetails.Item("Prerequisite") = "Contribution by employer to fund and scheme taxable under section 17(2)(vii)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 18
                                    drDetails.Item("Prerequisite") = "Annual accretion by way of interest, dividend etc. to the balance at the credit of fund and scheme referred to in section 17(2)(vii) and taxable under section 17(2)(viia)"
                                    drDetails.Item("Value") = 0
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = 0
                                Case 19
                                    drDetails.Item("Prerequisite") = "Other benifits or amenities"
                                    objResult = drEmployee.Item("Perquisites")
                                    drDetails.Item("Value") = Val(objResult)
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(objResult)
                                Case 20
                                    drDetails.Item("Prerequisite") = "Total value of perquisites"
                                    drDetails.Item("Value") = Val(drEmployee.Item("Perquisites"))
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(drEmployee.Item("Perquisites"))
                                Case 21
                                    drDetails.Item("Prerequisite") = "Total value of profits in lieu of salery as per sec 17(3)"
                                    drDetails.Item("Value") = Val(drEmployee.Item("ProfitInLieu"))
                                    drDetails.Item("Amount") = 0
                                    drDetails.Item("PrerequisiteAmount") = Val(drEmployee.Item("ProfitInLieu"))
                                Case Else
                                    drDetails.Item("Prerequisite") = ""
                            End Select
                            dtDetailsMysql.Rows.Add(drDetails)
                            intSr = intSr + 3
                            intRowNo = intRowNo + 1
                        Loop
                        ' The 21 detail rows are inserted together, as in the SQL Server path.
                        cmbEmployee = New MySqlCommandBuilder(daDetailsMysql)
                        daDetailsMysql.Update(dtDetailsMysql)
                        dtDetailsMysql.AcceptChanges()

                        intSrNo = intSrNo + 1
                    Next
                    LoadForm123_12BABulkMaster()
                End If
                ' The success message is shown only when the source table existed and the loop
                ' ran, even if the loop found no employees.
                MsgBox("Data Imported Successfully")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change to the left margin box sets the flag, including text set by code, since
    ''' TextChanged fires then too. The preview handler then stores the margins.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' The top margin box sets the same flag as the left box.
    ''' </summary>
    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Writes one PDF per non-empty master grid row, or passes each name to BulkExportWordtoPdf
    ''' when chkBulkExport is ticked. The wait cursor is reset before every exit.
    ''' </summary>
    Private Sub btnExport12BA_Click(sender As System.Object, e As System.EventArgs) Handles btnExport12BA.Click
        Me.Cursor = Cursors.WaitCursor
        ' Demo licences, active or expired, cannot export. Licensed copies are checked by product
        ' below.
        If LicenseType = License_Type.DEMO_EXPIRED Or LicenseType = License_Type.DEMO_ACTIVE Then
            MsgBox("Bulk Export Facility available with licenced version of e-TDS Professional and e-TDS Corporate only", MsgBoxStyle.Information)

            Me.Cursor = Cursors.Default
            Exit Sub
        ElseIf LicenseType = License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                ' Only the standard product is refused. Other licensed products fall through to
                ' the export.
                Case License_Product.ETDS_STANDARD
                    MsgBox("Bulk Export Facility available with ETDS Professional and ETDS Corporate Version only", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
            End Select
        End If
        Dim strTempFileName As String
        Dim intCnt As Long
        ' The folder is checked once, before the loop, so a bad path stops the export before any
        ' report is built.
        If Not Directory.Exists(txtExportPath.Text) Then
            MsgBox("Path does not exists. Please give correct Path", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Row indexes run from 0 to NonEmptyRowCount - 1. Each index goes to Populate12BABulk,
        ' which reads the LinkId from column 0 of that row.
        For intCnt = 0 To sprPerquisitesMaster_Sheet1.NonEmptyRowCount - 1
            ' A new report document is loaded for each row, so data and text from the previous
            ' employee are not carried over.
            Report.ReportToView = Nothing
            Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Report.ReportToView.Load(Application.StartupPath & "\Reports\Form123_12BA.rpt")
            ' The report is loaded before this call because Populate12BABulk sets the data sources
            ' and text objects of ReportToView.
            Populate12BABulk(intCnt)
            Report.ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
            Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
            Dim Margins As New PageMargins
            ' The millimetre values are turned into twips at about 56.7 per mm, and the result is
            ' rounded to Integer when it is stored. For example, 10 becomes 567. Val makes a blank
            ' box 0.
            Margins.leftMargin = Val(txtLeft.Text) * 56.7
            Margins.topMargin = Val(txtTop.Text) * 56.7
            Report.ReportToView.PrintOptions.ApplyPageMargins(Margins)
            ' The name is column 1, then "Form123_12BA", then the FY, then column 2 after
            ' ReplaceSpecialCharacter, joined by dashes. For example, X, FY and Y give
            ' "X-Form123_12BA-FY-Y".
            strTempFileName = sprPerquisitesMaster_Sheet1.Cells(intCnt, 1).Text & "-" & "Form123_12BA" & "-" & txtFY.Text & "-" & ReplaceSpecialCharacter(sprPerquisitesMaster_Sheet1.Cells(intCnt, 2).Text)
            ' Brackets, asterisks, slashes, quotes and colons become spaces.
            strTempFileName = Replace(strTempFileName, "(", " ")
            strTempFileName = Replace(strTempFileName, "*", " ")
            strTempFileName = Replace(strTempFileName, "/", " ")
            strTempFileName = Replace(strTempFileName, "'", " ")
            strTempFileName = Replace(strTempFileName, ")", " ")
            strTempFileName = Replace(strTempFileName, ":", " ")
            ' Every character the file system forbids in a file name is also replaced with a
            ' space, so a slash typed into the FY cannot be read as a folder.
            For Each invalidChar As Char In System.IO.Path.GetInvalidFileNameChars()
                strTempFileName = strTempFileName.Replace(invalidChar, " "c)
            Next
            ' When the box is ticked, BulkExportWordtoPdf is called with the name and folder.
            ' Otherwise the report writes a PDF straight to the folder, named after the file name
            ' built above.
            If chkBulkExport.Checked = True Then
                BulkExportWordtoPdf(strTempFileName, txtExportPath.Text)
            Else
                Report.ReportToView.ExportToDisk(ExportFormatType.PortableDocFormat, txtExportPath.Text & "\" & strTempFileName & ".pdf")
            End If
            ' Each report is disposed inside the loop, so a large grid does not keep one open
            ' document per employee.
            Report.ReportToView.Dispose()
            Report.ReportToView = Nothing
        Next
        ' The message and the cursor reset come only after every row has been exported.
        MsgBox("Form 12BA Exported Successfully at " & txtExportPath.Text, MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Errors from the dialog are skipped. The export path changes only when the user confirms
        ' a folder with OK.
        On Error Resume Next
        Dim fdlg As New FolderBrowserDialog
        If fdlg.ShowDialog() = DialogResult.OK Then txtExportPath.Text = fdlg.SelectedPath
    End Sub

    Private Sub lnkDownloadTemplate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
        On Error Resume Next
        ' Errors from Shell are skipped, so if explorer cannot start, the user sees nothing.
        Shell("explorer https://products.softwarevendor.example/Temp/Form%2012BA%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub
End Class
