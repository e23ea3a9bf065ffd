' Fills the bulk perquisite master and detail tables for one assessee and financial year from that
' year's annual salary table, on SQL Server or on MySQL depending on blnIsMySql. After
' confirmation, the click handler checks both tables, deletes the year's detail rows and then its
' master rows, and builds the source table name from the FY text. It reads the source's Original
' rows in ID order. For each row it inserts a master row with the next SrNo, reads back that row's
' LinkId by assessee, FY and SrNo, and inserts 21 detail lines carrying that LinkId. The grid is
' reloaded through LoadForm123_12BABulkMaster once every row is written. The connections cnTPTDS
' and cnTPTDSMySql, the assessee label, the FY text box and strTaxYear are form state that this
' handler shares with the rest of the class.
Imports System.Data.SqlClient
Imports FarPoint.Excel
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the bulk perquisite statements for the assessee on the form and the FY in txtFY. It
    ''' deletes that year's existing rows, then writes one master row per Original 24Q salary row,
    ''' each with 21 detail lines. Choosing No at the prompt leaves everything untouched.
    ''' </summary>
    Private Sub btnFillForm_Click(sender As Object, e As EventArgs) Handles btnFillForm.Click

        '24Q data
        '24Q Data Import  
        Dim strSql As String
        ' Variables with MySql in their name serve only the MySQL branch, and their plain
        ' counterparts serve only the SQL Server branch; strSql, strTableName, intCtr and intCtr1
        ' are used by both.
        Dim drNew As DataRow
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim strLinkId As String
        Dim tblNew As DataTable
        Dim adpNew As SqlDataAdapter
        Dim drNewDetails As DataRow
        Dim tblNewDetails As DataTable
        Dim adpNewDetails As SqlDataAdapter
        Dim intSrNoNew As Integer
        Dim cmBuilder As SqlCommandBuilder
        Dim adp As SqlDataAdapter
        Dim tbl As DataTable
        Dim intDetailsLinkId As Integer
        Dim intCtr As Integer
        Dim intCtr1 As Integer
        Dim strTableName As String
        Dim cmdMySql As MySqlCommand
        Dim drMySql As MySqlDataReader
        Dim strMySqlLinkID As String
        Dim tblMySql As DataTable
        Dim adpMySql As MySqlDataAdapter
        Dim drMySqlNew As DataRow
        Dim tblMySqlNew As DataTable
        Dim adpMySqlNew As MySqlDataAdapter
        Dim drMySqlNewDetails As DataRow
        Dim tblMySqlNewDetails As DataTable
        Dim adpMySqlNewDetails As MySqlDataAdapter
        Dim intMySqlSrNoNew As Integer
        Dim cmMySqlBuilder As MySqlCommandBuilder
        Dim intMySqlDetailsLinkId As Integer

        ' Both branches follow the same steps. They differ in the connection used, in identifier
        ' quoting (brackets for SQL Server, none for MySQL) and in 006's table name (the year with "-" or "_"). The
        ' deletes and inserts run as separate commands with no transaction, so an error part way
        ' keeps the deletes and every employee already written.
        If blnIsMySql = False Then

            cmd = New SqlCommand

            If MsgBox("This will delete the Table and its related details before filling. DO you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                ' Both table checks run before the first delete, so every statement below that
                ' names the master or details table runs after them.
                CheckForm123_12BABulkMasterTable()
                CheckForm123_12BABulkDetailsTable()


                ' Details must be deleted before the master rows. The subquery finds their LinkIds
                ' in the master table, so deleting the master first would match nothing and leave
                ' the details behind.
                strSql = "Delete From [TDS_Form123_12BABulkDetails] Where AssesseeNo = @AssesseeNo and FY = @FY And LinkID IN (Select  LinkId From [TDS_Form123_12BABulkMaster] Where AssesseeNo = @AssesseeNo and FY = @FY )"
                ' The connection check is repeated before each statement, so each command is built
                ' on cnTPTDS right after the connection has been checked.
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlCommand(strSql, cnTPTDS)
                ' Val returns a Double, so AddWithValue types @AssesseeNo from that Double; the
                ' one named parameter serves both places it appears in the statement, the outer
                ' filter and the subquery.
                cmd.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                cmd.Parameters.AddWithValue("@FY", txtFY.Text)
                ' The affected-row count is discarded, so a first fill with nothing to delete
                ' carries on exactly as a refill does.
                cmd.ExecuteNonQuery()

                strSql = "Delete From [TDS_Form123_12BABulkMaster] Where AssesseeNo = @AssesseeNo and FY = @FY"
                Call DataGateway.CheckDatabaseConnection()
                cmd = New SqlCommand(strSql, cnTPTDS)
                ' Only rows matching both the assessee and the FY text are removed; other years
                ' and other assessees stay. FY is compared as text, so it must be typed exactly as
                ' it was stored, hyphen included.
                cmd.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                cmd.Parameters.AddWithValue("@FY", txtFY.Text)
                cmd.ExecuteNonQuery()


                ' Dropping to zero rows discards the old grid contents. The grid then comes back
                ' as 10 empty rows until LoadForm123_12BABulkMaster fills it.
                sprPerquisitesMaster_Sheet1.RowCount = 0
                sprPerquisitesMaster_Sheet1.RowCount = 10


                ' Hyphens in the FY text become underscores so the year can be part of a table
                ' name. The Q4 return's salary year is the table its annual salary computation saves:
                ' FY text "A-B" gives TDS_AnnualSalaryTDSTransactionNew_A_B (006: TDS_AnnualSalaryTDSTransaction_A-B).
                strTaxYear = txtFY.Text.Replace("-", "_")

                ' strTaxYear is assigned above but not declared in this method, so the underscore
                ' form of the year stays in that field after the click. When the form's type
                ' namespace equals the literal tested here, the raw FY text is kept with its
                ' hyphen; the brackets placed around strTableName in the source query keep such a
                ' name usable as one identifier.
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_AnnualSalaryTDSTransaction_" & txtFY.Text, "TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear)

                ' When the year's 24Q table does not exist, nothing is imported and no message is
                ' shown. The deletes above have already run.
                If CheckTableExist(strTableName) = True Then


                    ' After the deletes this fill normally returns no rows. Its purpose is the
                    ' adapter's SELECT, which SqlCommandBuilder uses to generate the INSERT for
                    ' the new master rows.
                    strSql = "Select * From [TDS_Form123_12BABulkMaster] Where AssesseeNo = @AssesseeNo and FY = @FY"
                    tblNew = New DataTable
                    adpNew = New SqlDataAdapter(strSql, cnTPTDS)
                    adpNew.SelectCommand.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                    adpNew.SelectCommand.Parameters.AddWithValue("@FY", txtFY.Text)
                    ' The fill also gives tblNew the master table's columns, which NewRow relies
                    ' on in the loop; writing a column name below that the table lacks would
                    ' throw.
                    adpNew.Fill(tblNew)

                    ' The table name is concatenated because identifiers cannot be parameters.
                    ' Only Original returns are read, and ordering by ID makes the new master
                    ' SrNo follow the return's row order. The columns keep their 24Q names by aliases.
                    strSql = "Select PAN ,EmployeeName, CurrEmplrTaxableAmt As CurrEmplrTaxableIncome  ,TDSCurrEmployer As CurrEmplrTDS , SalaryAndAllow As SalaryA , Perquisites As SalaryB, ProfitInLieu As SalaryC, Designation  From [" & strTableName & "]" & " Where AssesseeNo = @AssesseeNo" & " And ReturnType = 'Original' " & " Order By ID"
                    tbl = New DataTable
                    adp = New SqlDataAdapter(strSql, cnTPTDS)
                    adp.SelectCommand.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                    ' The year is fixed only by the table name; the filter is on the assessee and
                    ' the ReturnType literal. When no row matches, the loop below does nothing,
                    ' yet the grid is still reloaded and the success message is still shown.
                    adp.Fill(tbl)

                    ' SrNo counts 1, 2, 3… within this assessee and FY. The LinkId lookup below
                    ' depends on it being unique there, which holds because the year's rows were
                    ' just deleted.
                    intSrNoNew = 1

                    cmBuilder = New SqlCommandBuilder

                    ' Each employee's master row is saved immediately rather than in one batch.
                    ' Its LinkId is needed before the detail rows can be written.
                    For Each dr1 As DataRow In tbl.Rows

                        ' LinkId is never set on the new row; after the insert it is read back
                        ' from the database by assessee, FY and SrNo.
                        drNew = tblNew.NewRow
                        ' Val returns 0 for empty or non-numeric text, so an unreadable assessee
                        ' number is stored as 0, not rejected.
                        drNew("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drNew("FY") = txtFY.Text
                        ' PAN is trimmed here and again on each detail row, so master and details
                        ' carry the same trimmed value; the employee name and designation are
                        ' stored untrimmed.
                        drNew("PAN") = dr1("PAN").ToString.Trim
                        drNew("EmployeeName") = dr1("EmployeeName").ToString
                        ' IncomeSalary comes from SalaryA, not CurrEmplrTaxableIncome.
                        ' CurrEmplrTaxableIncome is selected but not stored.
                        drNew("IncomeSalary") = Val(dr1("SalaryA").ToString)
                        ' Reading through ToString turns DBNull into empty text, which Val makes
                        ' 0. Val stops at the first character it cannot read, so text such as
                        ' 12,500 is stored as 12, while 12500.50 is stored as 12500.5.
                        drNew("TDSSalary") = Val(dr1("CurrEmplrTDS").ToString)
                        drNew("EmployeeDesignation") = dr1("Designation").ToString
                        ' SrNo is the row's position in the ID-ordered result, starting at 1, and
                        ' it is the key the LinkId lookup uses below.
                        drNew("SrNo") = intSrNoNew
                        tblNew.Rows.Add(drNew)
                        ' Only rows in the Added state are inserted. Earlier employees' rows are
                        ' already Unchanged, so each Update writes just the row added on this
                        ' pass.
                        cmBuilder = New SqlCommandBuilder(adpNew)
                        adpNew.Update(tblNew)
                        tblNew.AcceptChanges()

                        adpNewDetails = New SqlDataAdapter
                        ' The details table is rebuilt for each employee and filled with a select
                        ' on that employee's LinkId, so it holds only the lines added in this
                        ' pass.
                        tblNewDetails = New DataTable

                        'Now Enter Details 
                        strLinkId = "Select LinkId from [TDS_Form123_12BABulkMaster] Where AssesseeNo = @AssesseeNo And FY = @FY And SrNo =" & intSrNoNew.ToString
                        ' SrNo goes into the text as an integer literal, while assessee and FY are
                        ' bound as parameters; only the first row read supplies the LinkId.
                        cmd = New SqlCommand(strLinkId, cnTPTDS)
                        cmd.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                        cmd.Parameters.AddWithValue("@FY", txtFY.Text)
                        dr = cmd.ExecuteReader
                        If dr.Read = True Then
                            ' Val of the text form, assigned to an Integer, gives the numeric
                            ' LinkId; a DBNull LinkId would read as 0.
                            intDetailsLinkId = Val(dr("LinkId").ToString)
                        Else
                            ' If the lookup finds no master row, the detail lines are still
                            ' written, with LinkID 0.
                            intDetailsLinkId = 0
                        End If
                        ' The reader has to be closed before the next command runs on cnTPTDS,
                        ' because a SqlConnection without multiple active result sets allows only
                        ' one open reader.
                        dr.Close()
                        cmd = Nothing

                        ' No details exist yet for a fresh LinkId, so this fill only supplies the
                        ' schema and the SELECT the command builder needs for the detail INSERT.
                        strSql = "Select * From [TDS_Form123_12BABulkDetails] Where LinkId =" & intDetailsLinkId.ToString
                        adpNewDetails = New SqlDataAdapter(strSql, cnTPTDS)
                        ' Like the master fill, this gives NewRow the details table's columns, so
                        ' every column named in the loop must exist in that table.
                        adpNewDetails.Fill(tblNewDetails)
                        intCtr = 7
                        ' Every employee always gets exactly 21 detail lines with SrNo 1 to 21,
                        ' even when all their amounts are zero.
                        For intCtr1 = 1 To 21
                            drNewDetails = tblNewDetails.NewRow
                            drNewDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drNewDetails("FY") = txtFY.Text
                            drNewDetails("PAN") = dr1("PAN").ToString.Trim
                            ' SrNo fixes each line's position from 1 to 21, which the Select Case
                            ' below maps to a fixed label; LinkID ties all 21 lines to the master
                            ' row read back above.
                            drNewDetails("SrNo") = intCtr1
                            drNewDetails("LinkID") = intDetailsLinkId
                            Select Case intCtr1
                                Case 1
                                    ' Each label is stored verbatim. Matching a line by its
                                    ' Prerequisite text needs the identical string, while SrNo
                                    ' identifies the same line by number.
                                    drNewDetails("Prerequisite") = "Accomodation"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 2
                                    drNewDetails("Prerequisite") = "Cars/Other automotive"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 3
                                    drNewDetails("Prerequisite") = "Sweeper,gardener,watchman or personal attendant."
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 4
                                    drNewDetails("Prerequisite") = "Gas,electricity,water"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 5
                                    drNewDetails("Prerequisite") = "Interest free or concessional loans."
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 6
                                    drNewDetails("Prerequisite") = "Holiday expenses"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 7
                                    drNewDetails("Prerequisite") = "Free or concessional travel"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 8
                                    drNewDetails("Prerequisite") = "Free meals"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 9
                                    drNewDetails("Prerequisite") = "Free education"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 10
                                    drNewDetails("Prerequisite") = "Gift,vouchers etc."
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 11
                                    drNewDetails("Prerequisite") = "Credit card expenses"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 12
                                    drNewDetails("Prerequisite") = "Club expenses"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 13
                                    drNewDetails("Prerequisite") = "Use of movable assets by employees"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 14
                                    drNewDetails("Prerequisite") = "Trancefer of assets to employees"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 15
                                    drNewDetails("Prerequisite") = "Value of any other benifit / amenity /service/privilege"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 16
                                    drNewDetails("Prerequisite") = "Stock options (non qualified options)"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 17
                                    drNewDetails("Prerequisite") = "Contribution by employer to fund and scheme taxable under section 17(2)(vii)"
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 18
                                    drNewDetails("Prerequisite") = "Annual accretion by way of interest, dividend etc. to the balance at the credit of fund and scheme referred to in section 17(2)(vii) and taxable under section 17(2)(viia)."
                                    drNewDetails("Value") = 0
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = 0
                                Case 19
                                    drNewDetails("Prerequisite") = "Other benifits or amenities"
                                    drNewDetails("Value") = Val(dr1("SalaryB"))
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = Val(dr1("SalaryB"))
                                Case 20
                                    drNewDetails("Prerequisite") = "Total value of perquisites"
                                    drNewDetails("Value") = Val(dr1("SalaryB"))
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = Val(dr1("SalaryB"))
                                Case 21
                                    drNewDetails("Prerequisite") = "Total value of profits in lieu of salery as per sec 17(3)"
                                    drNewDetails("Value") = Val(dr1("SalaryC"))
                                    drNewDetails("Amount") = 0
                                    drNewDetails("PrerequisiteAmount") = Val(dr1("SalaryC"))
                                Case Else
                                    drNewDetails("Prerequisite") = ""
                            End Select

                            ' Rows.Add leaves each line in the Added state, which is what the
                            ' Update below inserts.
                            tblNewDetails.Rows.Add(drNewDetails)
                            intCtr = intCtr + 3
                        Next intCtr1

                        ' One Update per employee inserts all 21 detail rows added above.
                        cmBuilder = New SqlCommandBuilder(adpNewDetails)
                        adpNewDetails.Update(tblNewDetails)
                        ' After this Update the details table is not used again; the next employee
                        ' builds a fresh one.
                        tblNewDetails.AcceptChanges()

                        ' The increment comes after the details are written, so this employee's
                        ' LinkId lookup used the same SrNo that the master row was saved with.
                        intSrNoNew = intSrNoNew + 1

                    Next

                    ' The grid is reloaded only after every employee has been written.
                    LoadForm123_12BABulkMaster()

                    ' The message follows the loop without checking how many rows were imported,
                    ' so it also appears when the source had no Original rows for the assessee. An
                    ' exception from any statement above leaves the handler before the reload and
                    ' this message.
                    MsgBox("Data Imported Successfully from 24Q")
                End If

                ' Setting cmd to Nothing only drops the reference; this method does not close
                ' cnTPTDS.
                cmd = Nothing

            End If

        Else

            ' Same steps as the SQL Server branch, using cnTPTDSMySql and unbracketed table names.
            cmdMySql = New MySqlCommand

            If MsgBox("This will delete the Table and its related details before filling. DO you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                ' As in the other branch, both table checks come before the deletes that name
                ' those tables.
                CheckForm123_12BABulkMasterTable()
                CheckForm123_12BABulkDetailsTable()


                ' As in the SQL Server branch, details go first because the subquery needs the
                ' master LinkIds still present.
                strSql = "Delete From TDS_Form123_12BABulkDetails Where AssesseeNo = @AssesseeNo and FY = @FY And LinkID IN (Select  LinkId From TDS_Form123_12BABulkMaster Where AssesseeNo = @AssesseeNo and FY = @FY )"
                Call DataGateway.CheckDatabaseConnection()
                cmdMySql = New MySqlCommand(strSql, cnTPTDSMySql)
                ' MySqlCommand accepts @ named parameters as well, and @AssesseeNo and @FY are
                ' each bound once for both of their uses in the statement.
                cmdMySql.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                cmdMySql.Parameters.AddWithValue("@FY", txtFY.Text)
                cmdMySql.ExecuteNonQuery()

                strSql = "Delete From TDS_Form123_12BABulkMaster Where AssesseeNo = @AssesseeNo and FY = @FY"
                Call DataGateway.CheckDatabaseConnection()
                cmdMySql = New MySqlCommand(strSql, cnTPTDSMySql)
                cmdMySql.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                cmdMySql.Parameters.AddWithValue("@FY", txtFY.Text)
                ' This has the same scope as the SQL Server delete: only this assessee's rows for
                ' this FY text are removed.
                cmdMySql.ExecuteNonQuery()

                sprPerquisitesMaster_Sheet1.RowCount = 0
                sprPerquisitesMaster_Sheet1.RowCount = 10

                ' The MySQL table is the annual salary computation's, followed by the FY with
                ' hyphens turned into underscores. FY "A-B" gives TDS_AnnualSalaryTDSTransactionNew_A_B
                ' (006: TDS_AnnualSalaryTDSTransaction_A_B).
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_AnnualSalaryTDSTransaction_", "TDS_AnnualSalaryTDSTransactionNew_") & txtFY.Text.Replace("-", "_")

                ' A missing table skips the import silently here too, after the deletes and the
                ' grid reset have already happened.
                If CheckTableExist(strTableName) = True Then

                    ' The empty result gives MySqlCommandBuilder the SELECT it derives the master
                    ' INSERT from.
                    strSql = "Select * From TDS_Form123_12BABulkMaster Where AssesseeNo = @AssesseeNo and FY = @FY"
                    tblMySqlNew = New DataTable
                    adpMySqlNew = New MySqlDataAdapter(strSql, cnTPTDSMySql)
                    adpMySqlNew.SelectCommand.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                    adpMySqlNew.SelectCommand.Parameters.AddWithValue("@FY", txtFY.Text)
                    ' The fill gives tblMySqlNew the master table's columns, which NewRow uses for
                    ' each employee below.
                    adpMySqlNew.Fill(tblMySqlNew)

                    ' Only Original returns, in ID order. The new master SrNo follows this
                    ' order.
                    strSql = "Select PAN ,EmployeeName, CurrEmplrTaxableAmt As CurrEmplrTaxableIncome  ,TDSCurrEmployer As CurrEmplrTDS , SalaryAndAllow As SalaryA , Perquisites As SalaryB, ProfitInLieu As SalaryC, Designation  From " & strTableName & " Where AssesseeNo = @AssesseeNo" & " And ReturnType = 'Original' " & " Order By ID"
                    tblMySql = New DataTable
                    adpMySql = New MySqlDataAdapter(strSql, cnTPTDSMySql)
                    adpMySql.SelectCommand.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                    ' The source table name is inserted unquoted, so it must be a plain
                    ' identifier; the underscore replacement above provides that for a hyphenated
                    ' FY.
                    adpMySql.Fill(tblMySql)

                    intMySqlSrNoNew = 1

                    cmMySqlBuilder = New MySqlCommandBuilder

                    ' Each master row is saved before its details so its LinkId can be read back.
                    For Each drMySql1 As DataRow In tblMySql.Rows

                        ' Master fields are filled as in the SQL Server branch: PAN trimmed,
                        ' IncomeSalary from SalaryA and TDSSalary from CurrEmplrTDS, each number
                        ' passed through Val so that empty or DBNull text becomes 0.
                        drMySqlNew = tblMySqlNew.NewRow
                        drMySqlNew("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drMySqlNew("FY") = txtFY.Text
                        drMySqlNew("PAN") = drMySql1("PAN").ToString.Trim
                        drMySqlNew("EmployeeName") = drMySql1("EmployeeName").ToString
                        drMySqlNew("IncomeSalary") = Val(drMySql1("SalaryA").ToString)
                        drMySqlNew("TDSSalary") = Val(drMySql1("CurrEmplrTDS").ToString)
                        drMySqlNew("EmployeeDesignation") = drMySql1("Designation").ToString
                        ' SrNo counts from 1 in source ID order and is the lookup key for this
                        ' row's LinkId.
                        drMySqlNew("SrNo") = intMySqlSrNoNew
                        tblMySqlNew.Rows.Add(drMySqlNew)
                        ' Each Update inserts only the newly added row, because earlier rows are
                        ' already Unchanged.
                        cmMySqlBuilder = New MySqlCommandBuilder(adpMySqlNew)
                        adpMySqlNew.Update(tblMySqlNew)
                        tblMySqlNew.AcceptChanges()

                        adpMySqlNewDetails = New MySqlDataAdapter
                        tblMySqlNewDetails = New DataTable

                        'Now Enter Details 
                        strMySqlLinkID = "Select LinkId from TDS_Form123_12BABulkMaster Where AssesseeNo = @AssesseeNo And FY = @FY And SrNo =" & intMySqlSrNoNew.ToString
                        ' SrNo is concatenated as an integer literal, while assessee and FY are
                        ' bound as parameters; the first row read supplies the LinkId.
                        cmdMySql = New MySqlCommand(strMySqlLinkID, cnTPTDSMySql)
                        cmdMySql.Parameters.AddWithValue("@AssesseeNo", Val(lblAssesseeNo.Text))
                        cmdMySql.Parameters.AddWithValue("@FY", txtFY.Text)
                        drMySql = cmdMySql.ExecuteReader
                        If drMySql.Read = True Then
                            intMySqlDetailsLinkId = Val(drMySql("LinkId").ToString)
                        Else
                            ' With no matching master row, the detail lines are written with
                            ' LinkID 0.
                            intMySqlDetailsLinkId = 0
                        End If
                        ' A MySqlConnection allows one open reader at a time, so the reader is
                        ' closed before the details fill runs on cnTPTDSMySql.
                        drMySql.Close()
                        cmdMySql = Nothing

                        ' Normally returns no rows. It supplies the schema and SELECT for the
                        ' detail INSERT.
                        strSql = "Select * From TDS_Form123_12BABulkDetails Where LinkId =" & intMySqlDetailsLinkId.ToString
                        adpMySqlNewDetails = New MySqlDataAdapter(strSql, cnTPTDSMySql)
                        adpMySqlNewDetails.Fill(tblMySqlNewDetails)
                        intCtr = 7
                        For intCtr1 = 1 To 21
                            drMySqlNewDetails = tblMySqlNewDetails.NewRow
                            drMySqlNewDetails("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drMySqlNewDetails("FY") = txtFY.Text
                            drMySqlNewDetails("PAN") = drMySql1("PAN").ToString.Trim
                            drMySqlNewDetails("SrNo") = intCtr1
                            ' LinkID takes the looked-up value, or 0 from the Else branch above.
                            drMySqlNewDetails("LinkID") = intMySqlDetailsLinkId
                            Select Case intCtr1
                                Case 1
                                    drMySqlNewDetails("Prerequisite") = "Accomodation"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 2
                                    drMySqlNewDetails("Prerequisite") = "Cars/Other automotive"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 3
                                    drMySqlNewDetails("Prerequisite") = "Sweeper,gardener,watchman or personal attendant."
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 4
                                    drMySqlNewDetails("Prerequisite") = "Gas,electricity,water"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 5
                                    drMySqlNewDetails("Prerequisite") = "Interest free or concessional loans."
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 6
                                    drMySqlNewDetails("Prerequisite") = "Holiday expenses"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 7
                                    drMySqlNewDetails("Prerequisite") = "Free or concessional travel"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 8
                                    drMySqlNewDetails("Prerequisite") = "Free meals"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 9
                                    drMySqlNewDetails("Prerequisite") = "Free education"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 10
                                    drMySqlNewDetails("Prerequisite") = "Gift,vouchers etc."
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 11
                                    drMySqlNewDetails("Prerequisite") = "Credit card expenses"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 12
                                    drMySqlNewDetails("Prerequisite") = "Club expenses"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 13
                                    drMySqlNewDetails("Prerequisite") = "Use of movable assets by employees"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 14
                                    drMySqlNewDetails("Prerequisite") = "Trancefer of assets to employees"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 15
                                    drMySqlNewDetails("Prerequisite") = "Value of any other benifit / amenity /service/privilege"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 16
                                    drMySqlNewDetails("Prerequisite") = "Stock options (non qualified options)"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 17
                                    drMySqlNewDetails("Prerequisite") = "Contribution by employer to fund and scheme taxable under section 17(2)(vii)"
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 18
                                    drMySqlNewDetails("Prerequisite") = "Annual accretion by way of interest, dividend etc. to the balance at the credit of fund and scheme referred to in section 17(2)(vii) and taxable under section 17(2)(viia)."
                                    drMySqlNewDetails("Value") = 0
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = 0
                                Case 19
                                    drMySqlNewDetails("Prerequisite") = "Other benifits or amenities"
                                    drMySqlNewDetails("Value") = Val(drMySql1("SalaryB"))
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = Val(drMySql1("SalaryB"))
                                Case 20
                                    drMySqlNewDetails("Prerequisite") = "Total value of perquisites"
                                    ' The total repeats SalaryB rather than summing the lines
                                    ' above it.
                                    drMySqlNewDetails("Value") = Val(drMySql1("SalaryB"))
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = Val(drMySql1("SalaryB"))
                                Case 21
                                    drMySqlNewDetails("Prerequisite") = "Total value of profits in lieu of salery as per sec 17(3)"
                                    drMySqlNewDetails("Value") = Val(drMySql1("SalaryC"))
                                    drMySqlNewDetails("Amount") = 0
                                    drMySqlNewDetails("PrerequisiteAmount") = Val(drMySql1("SalaryC"))
                                Case Else
                                    drMySqlNewDetails("Prerequisite") = ""
                            End Select

                            ' Each line enters the Added state, and the single Update after the
                            ' loop inserts all of them.
                            tblMySqlNewDetails.Rows.Add(drMySqlNewDetails)
                            intCtr = intCtr + 3
                        Next intCtr1

                        ' All 21 detail rows for this employee are inserted by this one Update.
                        cmMySqlBuilder = New MySqlCommandBuilder(adpMySqlNewDetails)
                        adpMySqlNewDetails.Update(tblMySqlNewDetails)
                        tblMySqlNewDetails.AcceptChanges()

                        ' The counter is incremented only after the details are saved, so it
                        ' matches the SrNo used in this pass's lookup.
                        intMySqlSrNoNew = intMySqlSrNoNew + 1

                    Next

                    ' Reloading after the loop shows the fresh rows. A failure in any employee's
                    ' inserts throws out before this point, leaving earlier employees stored but
                    ' the grid still at 10 empty rows.
                    LoadForm123_12BABulkMaster()

                    ' The message is shown whatever number of source rows was found, including
                    ' none.
                    MsgBox("Data Imported Successfully from 24Q")

                End If

                ' Only the local reference is cleared; this method does not close cnTPTDSMySql.
                cmdMySql = Nothing

            End If

        End If

    End Sub

End Class
