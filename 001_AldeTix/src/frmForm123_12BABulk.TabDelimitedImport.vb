' Reads a tab-delimited Form 12BA file and rebuilds the master and detail perquisite tables for
' the assessee in lblAssesseeNo and the year in txtFY, then serves the bulk grid's delete, export
' and print menu items. Clicking the import button shows a file dialog and asks for confirmation.
' When the first line is read, every stored row for that assessee and year is deleted. The first
' seven lines are skipped. Each later valid line becomes one master row plus 21 detail rows, tied
' to the master through a LinkId that is looked up by SrNo. The grid is reloaded at the end. Every
' delete and insert is keyed on the same assessee number and year text, and blnIsMySql decides
' both the quote escaping in SqlTextLiteral and which reader type fetches the LinkId.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import in one pass over the file. Each accepted line is written straight
    ''' away, as a master row first and then its details, so a failure partway through leaves the
    ''' lines already processed in the database and the old data already deleted.
    ''' </summary>
    Private Sub ImportForm12BATabDelimitedFile()
        'Import Tab Delimited Text Download from Pay-roll

        Dim ofdApplicationFormImport As New System.Windows.Forms.OpenFileDialog
        Dim sfilename As String
        Dim srStreamReader As System.IO.StreamReader
        Dim cmdImport As New System.Data.SqlClient.SqlCommand
        Dim sqlStr As String
        Dim strSQLMaster As String
        Dim lngCntr As Long
        Dim strString As String
        ' Split replaces this 101-slot array with a new one sized to the line, so the number of
        ' fields comes from the line read, not from this declaration.
        Dim arrStrData(100) As String
        Dim lngAssesseeNo As Long
        Dim lngLinkId As Long
        Dim lngRowCount As Long
        Dim objDataTableM As New DataTable
        Dim drowM As DataRow
        Dim objDataTableD As New DataTable
        Dim drowD As DataRow
        ' Numbers the employees actually imported, starting at 1. It is stored as the master SrNo
        ' and is the only key used afterwards to find that master row's LinkId.
        Dim lngSrNo As Integer = 1
        Dim lngSrNoDetails As Integer = 1
        Dim sdrForm123Bulk As SqlDataReader

        ' Only the *.txt filter is offered, but the dialog does not check the contents, so any
        ' text file is read line by line under the same layout rules.
        ofdApplicationFormImport.Filter = "Form 12BA Tab Delimited Files (*.txt)| *.txt"
        ofdApplicationFormImport.FilterIndex = 1
        ' Cancelling returns before any file is opened or any table is touched.
        If ofdApplicationFormImport.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        sfilename = ofdApplicationFormImport.FileName

        ' The file is opened before the user confirms, which is why the No branch on the next line
        ' has to close the reader itself before exiting.
        srStreamReader = System.IO.File.OpenText(ofdApplicationFormImport.FileName)
        If MsgBox("This will clear the Form 12BA Master and its Details Table and " & "Fill from the File you are importing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "GalreRen e-TDS") = vbNo Then srStreamReader.Close() : Exit Sub
        strSQLMaster = "TDS_Form123_12BABulkMaster"

        ' Called once, before the loop's first RunSql, so the deletes and inserts below all follow
        ' it.
        CheckDatabaseConnection()

        lngCntr = 0
        lblStatus.Visible = True
        ' The Finally only closes the file. An exception still leaves the method, so on failure
        ' the grid reload and the success message below are skipped.
        Try
        Do While srStreamReader.EndOfStream <> True
            strString = srStreamReader.ReadLine
            ' The delete is tied to reading the first line, whatever that line holds. An empty
            ' file never enters the loop and leaves the stored rows alone, while a file with only
            ' header lines wipes them and imports nothing.
            If lngCntr = 0 Then
                'Delete from Master and Details Tables
                sqlStr = "Delete from " & strSQLMaster & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlTextLiteral(txtFY.Text) & "' "
                RunSql(sqlStr)
                sqlStr = "Delete from TDS_Form123_12BABulkDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlTextLiteral(txtFY.Text) & "' "
                RunSql(sqlStr)
            End If

            If strString = "" = False And lngCntr >= 7 Then
                objDataTableM = New DataTable
                ' The table is fetched with a LinkId = -1 filter, and the same query text is
                ' handed unchanged to UpdateDataSet with the new row, so sqlStr must not be
                ' reassigned between here and that call.
                sqlStr = "Select * From " & strSQLMaster & " Where LinkId =-1"
                objDataTableM = GetTable(sqlStr)

                ' The array is zero-based: field 0 is the employee name, field 1 the PAN, and
                ' fields 2 to 8 fill the rest of the master row.
                arrStrData = Split(strString, vbTab)
                lngRowCount = arrStrData.Length

                ' A line whose first field is blank and whose second field is exactly empty ends
                ' the whole import, not just this line. Any lines after it, even valid ones, are
                ' never read.
                If arrStrData(0).Trim = "" AndAlso lngRowCount > 1 AndAlso arrStrData(1) = "" Then Exit Do  'Normally Last Record which is NULL - Exit Loop
                If lngRowCount > 0 Then
                    ' A line is imported only when it has a non-blank name and a second field that
                    ' is exactly 10 characters after trimming. For example, "ABCDE1234F" passes
                    ' and "ABCDE1234" does not. Rejected lines are dropped without a message and
                    ' use no SrNo.
                    If arrStrData(0).Trim <> "" AndAlso lngRowCount > 1 AndAlso arrStrData(1).Trim.Length = 10 Then
                        drowM = objDataTableM.NewRow()
                        lblStatus.Text = "Importing Rec. No." & lngSrNo.ToString
                        ' DoEvents lets the label repaint during a long import. It also lets other
                        ' queued UI events run while the loop is in progress.
                        Application.DoEvents()
                        ' AssesseeNo is written from Val of the label text, while the deletes and
                        ' lookups above paste the label text into the SQL as it is, so the two
                        ' must describe the same number.
                        drowM.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                        drowM.Item("FY") = txtFY.Text
                        drowM.Item("EmployeeName") = arrStrData(0).Trim
                        drowM.Item("PAN") = arrStrData(1).Trim
                        ' Each optional field is guarded by the field count: index n exists only
                        ' when lngRowCount > n. A short line therefore stores blanks for the text
                        ' columns and 0 for the amount columns instead of failing.
                        If lngRowCount > 2 Then
                            drowM.Item("Aadharno") = arrStrData(2).Trim
                        Else
                            drowM.Item("Aadharno") = ""
                        End If
                        If lngRowCount > 3 Then
                            drowM.Item("EmployeeDesignation") = arrStrData(3).Trim
                        Else
                            drowM.Item("EmployeeDesignation") = ""
                        End If
                        If lngRowCount > 4 Then
                            ' Commas are stripped before Val, so an amount written as "1,25,000"
                            ' is stored as 125000. Val stops at the first character it cannot read
                            ' as a number, so "12abc" gives 12 and a blank field gives 0.
                            drowM.Item("IncomeSalary") = Val(arrStrData(4).Trim.Replace(",", ""))
                        Else
                            drowM.Item("IncomeSalary") = 0
                        End If
                        If lngRowCount > 5 Then
                            drowM.Item("TDSSalary") = Val(arrStrData(5).Trim.Replace(",", ""))
                        Else
                            drowM.Item("TDSSalary") = 0
                        End If
                        If lngRowCount > 6 Then
                            drowM.Item("TaxPaidEmployer") = Val(arrStrData(6).Trim.Replace(",", ""))
                        Else
                            drowM.Item("TaxPaidEmployer") = 0
                        End If
                        If lngRowCount > 7 Then
                            ' The payment date is copied as trimmed text with no date parsing, so
                            ' whatever format the file uses is what gets stored.
                            drowM.Item("DateofPayment") = arrStrData(7).Trim
                        Else
                            drowM.Item("DateofPayment") = ""
                        End If
                        If lngRowCount > 8 Then
                            drowM.Item("IsDirector") = arrStrData(8).Trim
                        Else
                            drowM.Item("IsDirector") = ""
                        End If


                        ' This SrNo is what the LinkId lookup below filters on. Because the
                        ' assessee's rows for this year were deleted at the start, each SrNo
                        ' matches only the row just inserted.
                        drowM.Item("SrNo") = lngSrNo
                        objDataTableM.Rows.Add(drowM)
                        ' The new master row is written here, before the details, because the
                        ' detail rows need the LinkId the database gives this row.
                        UpdateDataSet(sqlStr, objDataTableM)

                        'Insert Records in Details
                        objDataTableD = New DataTable
                        ' The LinkId is found again by assessee, year and SrNo rather than read
                        ' from the saved row. This works only because those three values are
                        ' unique after the earlier delete.
                        sqlStr = "Select LinkId from " & strSQLMaster & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlTextLiteral(txtFY.Text) & "' And SrNo =" & lngSrNo.ToString
                        ' blnIsMySql chooses the MySQL reader or the SqlClient reader. Both
                        ' branches read the same column and close their reader before any other
                        ' command runs.
                        If blnIsMySql = False Then
                            sdrForm123Bulk = GetReader(sqlStr)
                            If sdrForm123Bulk.Read = True Then
                                lngLinkId = Val(sdrForm123Bulk.Item("LinkId").ToString)
                            Else
                                ' If no master row is found, the LinkId falls back to 0, and the
                                ' 21 detail rows below are still written with LinkID 0.
                                lngLinkId = 0
                            End If
                            sdrForm123Bulk.Close()
                        Else
                            Dim sdrFOrm123BulkMySQL As MySql.Data.MySqlClient.MySqlDataReader

                            sdrFOrm123BulkMySQL = GetReaderMysql(sqlStr)
                            If sdrFOrm123BulkMySQL.Read = True Then
                                lngLinkId = Val(sdrFOrm123BulkMySQL.Item("LinkId").ToString)
                            Else
                                lngLinkId = 0
                            End If
                            sdrFOrm123BulkMySQL.Close()
                        End If
                        ' The detail table is fetched with this LinkId, and this same query string
                        ' is later handed to UpdateDataSet with the 21 new rows.
                        sqlStr = "Select * From TDS_Form123_12BABulkDetails Where LinkId =" & lngLinkId.ToString

                        objDataTableD = GetTable(sqlStr)
                        ' Every accepted employee always gets exactly 21 detail rows, one per
                        ' perquisite heading, even when all their amounts are zero or missing.
                        For lngSrNoDetails = 1 To 21
                            drowD = objDataTableD.NewRow()
                            drowD.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                            drowD.Item("FY") = txtFY.Text
                            ' The PAN from field 1 is copied onto every detail row as well as the
                            ' master, alongside the LinkID.
                            drowD.Item("PAN") = arrStrData(1).Trim
                            drowD.Item("SrNo") = lngSrNoDetails
                            drowD.Item("LinkID") = lngLinkId
                            ' Heading n reads three consecutive fields starting at index 9 + 3 ×
                            ' (n − 1): Value, then Amount, then PrerequisiteAmount. For example,
                            ' heading 1 uses fields 9, 10 and 11, and heading 2 uses 12, 13 and
                            ' 14.
                            Select Case lngSrNoDetails
                                Case 1
                                    ' Each heading's Prerequisite label is stored exactly as
                                    ' written in its case, spelling included.
                                    drowD.Item("Prerequisite") = "Accomodation"
                                    If lngRowCount > 9 Then
                                        drowD.Item("Value") = Val(arrStrData(9).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 10 Then
                                        drowD.Item("Amount") = Val(arrStrData(10).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 11 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(11).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 2
                                    drowD.Item("Prerequisite") = "Cars/Other automotive"
                                    If lngRowCount > 12 Then
                                        drowD.Item("Value") = Val(arrStrData(12).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 13 Then
                                        drowD.Item("Amount") = Val(arrStrData(13).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 14 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(14).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 3
                                    drowD.Item("Prerequisite") = "Sweeper,gardener,watchman or personal attendant."
                                    If lngRowCount > 15 Then
                                        drowD.Item("Value") = Val(arrStrData(15).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 16 Then
                                        drowD.Item("Amount") = Val(arrStrData(16).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 17 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(17).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 4
                                    drowD.Item("Prerequisite") = "Gas,electricity,water"
                                    If lngRowCount > 18 Then
                                        drowD.Item("Value") = Val(arrStrData(18).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 19 Then
                                        drowD.Item("Amount") = Val(arrStrData(19).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 20 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(20).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 5
                                    drowD.Item("Prerequisite") = "Interest free or concessional loans."
                                    ' Heading 5: 9 + 3 × 4 = 21, so the loan values come from
                                    ' fields 21, 22 and 23. A line with only 22 fields gets a
                                    ' Value here and zeros for both amounts.
                                    If lngRowCount > 21 Then
                                        drowD.Item("Value") = Val(arrStrData(21).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 22 Then
                                        drowD.Item("Amount") = Val(arrStrData(22).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 23 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(23).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 6
                                    drowD.Item("Prerequisite") = "Holiday expenses"
                                    If lngRowCount > 24 Then
                                        drowD.Item("Value") = Val(arrStrData(24).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 25 Then
                                        drowD.Item("Amount") = Val(arrStrData(25).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 26 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(26).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 7
                                    drowD.Item("Prerequisite") = "Free or concessional travel"
                                    If lngRowCount > 27 Then
                                        drowD.Item("Value") = Val(arrStrData(27).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 28 Then
                                        drowD.Item("Amount") = Val(arrStrData(28).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 29 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(29).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 8
                                    drowD.Item("Prerequisite") = "Free meals"
                                    If lngRowCount > 30 Then
                                        drowD.Item("Value") = Val(arrStrData(30).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 31 Then
                                        drowD.Item("Amount") = Val(arrStrData(31).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 32 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(32).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 9
                                    drowD.Item("Prerequisite") = "Free education"
                                    If lngRowCount > 33 Then
                                        drowD.Item("Value") = Val(arrStrData(33).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 34 Then
                                        drowD.Item("Amount") = Val(arrStrData(34).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 35 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(35).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 10
                                    drowD.Item("Prerequisite") = "Gift,vouchers etc."
                                    If lngRowCount > 36 Then
                                        drowD.Item("Value") = Val(arrStrData(36).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 37 Then
                                        drowD.Item("Amount") = Val(arrStrData(37).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 38 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(38).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 11
                                    drowD.Item("Prerequisite") = "Credit card expenses"
                                    If lngRowCount > 39 Then
                                        drowD.Item("Value") = Val(arrStrData(39).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 40 Then
                                        drowD.Item("Amount") = Val(arrStrData(40).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 41 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(41).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 12
                                    drowD.Item("Prerequisite") = "Club expenses"
                                    If lngRowCount > 42 Then
                                        drowD.Item("Value") = Val(arrStrData(42).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 43 Then
                                        drowD.Item("Amount") = Val(arrStrData(43).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 44 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(44).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 13
                                    drowD.Item("Prerequisite") = "Use of movable assets by employees"
                                    If lngRowCount > 45 Then
                                        drowD.Item("Value") = Val(arrStrData(45).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 46 Then
                                        drowD.Item("Amount") = Val(arrStrData(46).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 47 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(47).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 14
                                    ' Heading 14 follows the same rule: 9 + 3 × 13 = 48, so it
                                    ' reads fields 48 to 50.
                                    drowD.Item("Prerequisite") = "Trancefer of assets to employees"
                                    If lngRowCount > 48 Then
                                        drowD.Item("Value") = Val(arrStrData(48).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 49 Then
                                        drowD.Item("Amount") = Val(arrStrData(49).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 50 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(50).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 15
                                    drowD.Item("Prerequisite") = "Value of any other benifit / amenity /service/privilege"
                                    If lngRowCount > 51 Then
                                        drowD.Item("Value") = Val(arrStrData(51).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 52 Then
                                        drowD.Item("Amount") = Val(arrStrData(52).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 53 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(53).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 16
                                    drowD.Item("Prerequisite") = "Stock options (non-qualified options) other than ESOP in col 16 above"
                                    If lngRowCount > 54 Then
                                        drowD.Item("Value") = Val(arrStrData(54).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 55 Then
                                        drowD.Item("Amount") = Val(arrStrData(55).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 56 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(56).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 17
                                    drowD.Item("Prerequisite") = "Contribution by employer to fund and scheme taxable under section 17(2)(vii)"
                                    If lngRowCount > 57 Then
                                        drowD.Item("Value") = Val(arrStrData(57).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 58 Then
                                        drowD.Item("Amount") = Val(arrStrData(58).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 59 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(59).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 18
                                    ' Heading 18 reads fields 60 to 62. The long statutory wording
                                    ' is stored whole in the Prerequisite column.
                                    drowD.Item("Prerequisite") = "Annual accretion by way of interest, dividend etc. to the balance at the credit of fund and scheme referred to in section 17(2)(vii) and taxable under section 17(2)(viia)."
                                    If lngRowCount > 60 Then
                                        drowD.Item("Value") = Val(arrStrData(60).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 61 Then
                                        drowD.Item("Amount") = Val(arrStrData(61).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 62 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(62).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 19
                                    drowD.Item("Prerequisite") = "Other benifits or amenities"
                                    If lngRowCount > 63 Then
                                        drowD.Item("Value") = Val(arrStrData(63).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 64 Then
                                        drowD.Item("Amount") = Val(arrStrData(64).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 65 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(65).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 20
                                    ' The totals heading is read from the file's fields 66 to 68
                                    ' like any other heading. It is not computed from the rows
                                    ' above it.
                                    drowD.Item("Prerequisite") = "Total value of perquisites"
                                    If lngRowCount > 66 Then
                                        drowD.Item("Value") = Val(arrStrData(66).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 67 Then
                                        drowD.Item("Amount") = Val(arrStrData(67).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 68 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(68).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case 21
                                    drowD.Item("Prerequisite") = "Total value of profits in lieu of salery as per sec 17(3)"
                                    ' Heading 21 ends the layout at fields 69 to 71. A line is
                                    ' read up to index 71, and any later fields are ignored.
                                    If lngRowCount > 69 Then
                                        drowD.Item("Value") = Val(arrStrData(69).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Value") = 0
                                    End If
                                    If lngRowCount > 70 Then
                                        drowD.Item("Amount") = Val(arrStrData(70).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("Amount") = 0
                                    End If
                                    If lngRowCount > 71 Then
                                        drowD.Item("PrerequisiteAmount") = Val(arrStrData(71).Trim.Replace(",", ""))
                                    Else
                                        drowD.Item("PrerequisiteAmount") = 0
                                    End If
                                Case Else
                                    drowD.Item("Prerequisite") = ""
                            End Select
                            ' Rows only build up in memory inside the loop. Nothing reaches the
                            ' database until the single UpdateDataSet call after all 21 rows are
                            ' added.
                            objDataTableD.Rows.Add(drowD)
                        Next
                        ' All 21 detail rows for this employee are written in one call, after
                        ' their master row already exists.
                        UpdateDataSet(sqlStr, objDataTableD)
                        ' The counter moves only after both the master and detail writes, so the
                        ' SrNo values of imported employees run 1, 2, 3 with no gaps.
                        lngSrNo = lngSrNo + 1
                    End If
                End If
            End If
            ' lngCntr counts every line read, including skipped and rejected ones. That is why the
            ' header check above compares against raw line positions.
            lngCntr = lngCntr + 1
        Loop
        Finally
            ' Runs on both the normal end and the early Exit Do, and also when an exception is
            ' thrown.
            srStreamReader.Close()
        End Try
        lblStatus.Text = "Please wait loading updated records.."
        ' The grid is reloaded from the database, not from the rows built here. It therefore shows
        ' exactly what was saved, including rows with LinkID 0.
        LoadForm123_12BABulkMaster()
        lblStatus.Text = "Form 12BA - Tab Delimited File Imported Successfully"
        cmdImport = Nothing
    End Sub

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal. Nothing becomes "", and each single
    ''' quote is doubled, so O'Brien becomes O''Brien.
    ''' </summary>
    Private Function SqlTextLiteral(ByVal strValue As String) As String
        Dim strResult As String = If(strValue, "").Replace("'", "''")
        ' Only for MySQL, each backslash is also doubled, because MySQL string literals treat
        ' backslash as an escape character by default. The two replacements do not affect each
        ' other, so their order does not change the result.
        If blnIsMySql = True Then strResult = strResult.Replace("\", "\\")
        Return strResult
    End Function

    Private Sub btnImportTabDelimitedFile_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.Click
        ImportForm12BATabDelimitedFile()
    End Sub


    Private Sub btnImportTabDelimitedFile_MouseHover(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.MouseHover
        ' On hover the button shows the Image of btnImage on frmAssesseeIndex. When the mouse
        ' leaves, it switches to that control's BackgroundImage.
        btnImportTabDelimitedFile.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnImportTabDelimitedFile_MouseLeave(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.MouseLeave
        btnImportTabDelimitedFile.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Deletes the grid's active row. A saved row is also removed from both tables by its LinkId,
    ''' and an unsaved row is removed from the grid only.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        Dim lngLinkId As Long
        Dim strSQL As String

        ' Column 0 of the active row holds the LinkId. A value of 0 or below is taken to mean the
        ' row was never saved.
        lngLinkId = Val(sprPerquisitesMaster_Sheet1.Cells(sprPerquisitesMaster_Sheet1.ActiveRowIndex, 0).Value)
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            ' Both branches remove the row from the grid. Only a positive LinkId also deletes from
            ' the database.
            If lngLinkId > 0 Then
                CheckDatabaseConnection()

                ' The master and its details are deleted by the same LinkId, so a saved employee's
                ' perquisite rows are removed along with it.
                strSQL = "Delete from TDS_Form123_12BABulkMaster Where LinkId =" & lngLinkId.ToString
                RunSql(strSQL)

                strSQL = "Delete from TDS_Form123_12BABulkDetails Where LinkId =" & lngLinkId.ToString
                RunSql(strSQL)

                sprPerquisitesMaster_Sheet1.RemoveRows(sprPerquisitesMaster_Sheet1.ActiveRowIndex, 1)
            Else
                sprPerquisitesMaster_Sheet1.RemoveRows(sprPerquisitesMaster_Sheet1.ActiveRowIndex, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears every stored master and detail row for the current assessee and year, then reloads
    ''' the grid.
    ''' </summary>
    Private Sub DeleteAllRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteAllRowsToolStripMenuItem.Click
        Dim strSQL As String
        Dim lngLinkId As Long

        ' Any runtime error in this handler jumps to Err_Line, which shows the error text and
        ' leaves through Exit_Line.
        On Error GoTo Err_Line
        ' The load puts the saved rows first: a LinkId in row 0 means there are saved rows to delete.
        lngLinkId = Val(sprPerquisitesMaster_Sheet1.Cells(0, 0).Value)
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
            ' Both branches reload the grid, but only the branch with a positive LinkId in row 0
            ' deletes from the database.
            If lngLinkId > 0 Then
                CheckDatabaseConnection()

                ' The key here is the same assessee and year key the import uses for its own
                ' clearing step, so this removes exactly the set of rows an import would replace.
                strSQL = "Delete from TDS_Form123_12BABulkMaster Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlTextLiteral(txtFY.Text) & "'"
                RunSql(strSQL)

                strSQL = "Delete from TDS_Form123_12BABulkDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlTextLiteral(txtFY.Text) & "'"
                RunSql(strSQL)

                LoadForm123_12BABulkMaster()
            Else
                LoadForm123_12BABulkMaster()
            End If
        End If
Exit_Line:
        Exit Sub
Err_Line:

        MsgBox("Form123_12BABulk - DeleteRowToolStripMenuItem_Click :" & vbCrLf & Err.Description)
        ' Resume Exit_Line clears the error state before leaving, so the handler exits normally
        ' after the message instead of raising the error.
        Resume Exit_Line
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Export is handed entirely to ExportSpreadsheetToExcel, which receives the master grid
        ' control itself.
        ExportSpreadsheetToExcel(sprPerquisitesMaster)
    End Sub


    Private Sub PreviewPrintSheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        ' The print title is built from the employer name and the year, for example "Form 12BA
        ' Master : <employer> : <year>", with the product name passed as the third argument.
        PrintSpreadSheet(sprPerquisitesMaster, "Form 12BA Master : " & txtEmployerName.Text & " : " & txtFY.Text, "GalreRen e-TDS")
    End Sub


    Private Sub sprDetailsOfPerquisites_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprDetailsOfPerquisites.EditChange

    End Sub

    Private Sub sprDetailsOfPerquisites_Change(sender As Object, e As ChangeEventArgs) Handles sprDetailsOfPerquisites.Change

    End Sub

End Class
