' Checks the Form 15H supplement data in the Basic Details and Income Details grids, plus the
' form's TAN, and lists each problem as one text row in the validation grid. Every failed check
' goes through WriteErrorFile at a running row index. At the end, the count of filled validation
' rows decides which message box appears and whether blnCheckXMLFileForValidation is set to True.
' One check queries the saved basic-detail table for serial numbers reused within the financial
' year, which is why the validate button saves pending edits first. Text placed in that query is
' escaped by QuoteSqlText, and the import button hands a chosen XML path to ImportFromXML.
Partial Public Class frmForm15HSupplement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in a fixed order: TAN, empty grids, each Basic Details row, each Income
    ''' Details row, then reused S.No values from the database. intButton picks the closing message:
    ''' the validate button passes 0, and the branches for 1 speak of a generated XML file at
    ''' filePath.
    ''' </summary>
    Private Sub CheckXMLFileForValidation(ByVal intButton As Int16)
        Dim intFoundRow, intFoundCol As Integer
        ' Any runtime error jumps to L1. Messages already written stay in the grid, and
        ' blnCheckXMLFileForValidation is not set on that path.
        On Error GoTo L1
        Dim strText As String
        Dim intRes As Integer
        Dim ErrFlag As Boolean = True

        'clear sheet on which validation error will be populated
        sprValidation_Sheet1.ClearRange(0, 0, sprValidation_Sheet1.RowCount - 1, sprValidation_Sheet1.ColumnCount - 1, True)

        'Providing no. of rows to the sheet according to the data contained in the database tables
        sprValidation_Sheet1.RowCount = 0
        ' Dropping to zero rows first discards rows added by WriteErrorFile in an earlier run, so
        ' each run restarts with 50 empty rows.
        sprValidation_Sheet1.RowCount = 50
        ' intRes is the zero-based row for the next message. Every failed check writes at intRes
        ' and then adds one, so messages appear in check order without gaps.
        intRes = 0

        ' checking TAN
        If CheckTAN(txtTAN.Text) = False Then
            ' The TAN comes from the form's text box and is checked once, not per row.
            strText = "TAN : Please Check the TAN of Assessee"
            WriteErrorFile(intRes, strText)
            intRes = intRes + 1
        End If

        ' These grid-level checks stand apart from the loops below. When a grid has no filled
        ' rows, its loop runs zero times, so this message is the only one for that grid.
        If sprBasicDetails_Sheet1.NonEmptyRowCount = 0 Then
            strText = "Basic Details is mandatory.Please Fill atleast one row."
            WriteErrorFile(intRes, strText)
            intRes = intRes + 1
        End If

        If sprIncomeDetails_Sheet1.NonEmptyRowCount = 0 Then
            strText = "Income Details Table cannot be empty."
            WriteErrorFile(intRes, strText)
            intRes = intRes + 1
        End If

        Dim strUINnumber As String = ""
        Dim k As Integer
        Dim cntFlag As Boolean
        Dim dtDuplicate As DataTable
        Dim strQuery_U As String, strQuery As String


        '----------------------------------- BASIC DETAILS ---------------------------------------------

        For j As Integer = 0 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1

            '------------------------------ COLUMN - 3 ----------------------------

            ' Checking Unique Identification Number is given or not
            If sprBasicDetails_Sheet1.Cells(j, 3).Text = "" Then
                ' The loop takes the first NonEmptyRowCount rows as the filled ones, so filled
                ' rows are expected to start at row 0 without gaps. Messages use j + 1 so row
                ' numbers match what the user sees.
                strText = "Please Enter unique Identification Number in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            ' Checking UIN length
            If sprBasicDetails_Sheet1.Cells(j, 3).Text.Length <> 26 Then
                ' The length must be exactly 26. An empty cell has length 0 and fails here as
                ' well, so a blank column 3 produces both this message and the one above.
                strText = "Please Enter valid UIN.UIN format should be First character is H followed by 9 digits then F.Y. and TAN in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If


            '------------------------------ COLUMN - 2 ----------------------------

            ' Checking UIN from Basic Details sheet in Income Details Sheet
            strUINnumber = sprBasicDetails_Sheet1.Cells(j, 2).Text

            ' Again checking unique UIN in the same sheet if not then next condition value will be fixed
            If sprBasicDetails_Sheet1.Cells(j, 2).Text <> "" Then
                ' Column 2 of row j is compared only with later rows. The first occurrence is not
                ' flagged, and each later copy is reported under its own row number.
                For k = j + 1 To sprBasicDetails_Sheet1.NonEmptyRowCount - 1
                    If strUINnumber = sprBasicDetails_Sheet1.Cells(k, 2).Text Then
                        strText = "Duplicate entry of unique Identification Number in Row No " & k + 1 & " of Basic Details"
                        WriteErrorFile(intRes, strText)
                        intRes = intRes + 1
                    End If
                Next
            End If

            '------------------------------ COLUMN - 4 ----------------------------

            ' Checking for the Name of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 4).Text = "" Then
                strText = "Please provide Name of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            Else
                ' Checking AssesseeName length
                If sprBasicDetails_Sheet1.Cells(j, 4).Text.Length > 125 Then
                    strText = "Please Enter Name of Assessee upto 125 Character only in Row No " & j + 1 & " of Basic Details"
                    WriteErrorFile(intRes, strText)
                    intRes = intRes + 1
                End If
            End If

            '------------------------------ COLUMN - 5 ----------------------------

            ' Checking	of Permanent Account Number
            If sprBasicDetails_Sheet1.Cells(j, 5).Text.Trim <> "" Then
                ' The PAN is optional. A blank or whitespace-only cell skips the check; otherwise
                ' the trimmed text goes to CheckPan.
                If CheckPan(sprBasicDetails_Sheet1.Cells(j, 5).Text.Trim) = False Then
                    strText = "Please provide correct PAN of Assessee in Row No " & j + 1 & " of Basic Details"
                    WriteErrorFile(intRes, strText)
                    intRes = intRes + 1
                End If
            End If

            '------------------------------ COLUMN - 6 ----------------------------

            ' Checking for the DOB
            If sprBasicDetails_Sheet1.Cells(j, 6).Text = "" Then
                strText = "Please provide DOB of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 8 ----------------------------

            ' Checking for the Previous Year
            If sprBasicDetails_Sheet1.Cells(j, 8).Text = "" Then
                strText = "Please Enter Previous Year in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If
            Dim strPY As String

            ' The expected year text comes from the form label by replacing "-20" with "-". For
            ' example, a label of the form nnnn-20nn becomes nnnn-nn, and the cell must equal that
            ' exactly.
            strPY = lblFY.Text.Replace("-20", "-") 'This has to be str-str


            ' Checking correct Financial Year
            If sprBasicDetails_Sheet1.Cells(j, 8).Text <> "" And (sprBasicDetails_Sheet1.Cells(j, 8).Text <> strPY) Then
                ' This fires only when a year is entered and differs, so an empty cell gets just
                ' the earlier message. The text shows both the label and the expected value.
                strText = "Row No " & j + 1 & " Please select correct Previous year (P.Y.) (for which declaration is being made) of Basic Details(e.g For FY " & lblFY.Text & "select " & strPY & ")"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 9 ----------------------------

            ' Checking Flat/Door/Block No. of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 9).Text = "" Then
                strText = "Please give Flat/Door/Block No. of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            ' Checking Flat/Door/Block No. of Assessee length
            If sprBasicDetails_Sheet1.Cells(j, 9).Text.Length > 50 Then
                ' Presence and length are separate checks. A value of exactly 50 characters
                ' passes.
                strText = "Please give Flat/Door/Block No. of Assessee upto 50 character only in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 10 ----------------------------

            ' Checking Road/Street of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 10).Text <> "" And sprBasicDetails_Sheet1.Cells(j, 10).Text.Length > 50 Then
                ' Road/Street is optional, so only the 50-character limit applies.
                strText = "Please give Road/Street of Assessee upto 50 character only in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 12 ----------------------------

            ' Checking Area/Locality of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 12).Text = "" Then
                strText = "Please give Area/Locality of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            ' Checking Area/Locality of Assessee length
            If sprBasicDetails_Sheet1.Cells(j, 12).Text.Length > 50 Then
                strText = "Please give Area/Locality of Assessee upto 50 character only in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 13 ----------------------------

            ' Checking City/Town/District of Assessee    
            If sprBasicDetails_Sheet1.Cells(j, 13).Text = "" Then
                strText = "Please give City/Town/District of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            ' Checking City/Town/District of Assessee length
            If sprBasicDetails_Sheet1.Cells(j, 13).Text.Length > 50 Then
                strText = "Please give City/Town/District of Assessee  upto 50 character only in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 16 ----------------------------

            ' Checking State of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 16).Text = "" Then
                strText = "Please give proper State in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 14 ----------------------------

            ' Checking Pincode of Assessee
            If Len(sprBasicDetails_Sheet1.Cells(j, 14).Text) <> 6 Then
                ' Len returns 0 for an empty cell, so a missing pincode also fails. Only the
                ' length of six is tested here.
                strText = "Please give proper Pincode of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 18 ----------------------------

            ' Checking Email Address of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 18).Text = "" Then
                strText = "Please provide Email Address of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If


            '------------------------------ COLUMN - 19 ----------------------------

            ' Checking STD Code
            If sprBasicDetails_Sheet1.Cells(j, 19).Text = "" And sprBasicDetails_Sheet1.Cells(j, 20).Text <> "" Then
                ' Columns 19 and 20 must both be filled or both be empty. Having only one of them
                ' triggers exactly one of these two messages.
                strText = " Please give proper STD Code  if Telephone Number of Assessee is given in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If
            '------------------------------ COLUMN - 20 ----------------------------

            ' Checking Phone No
            If sprBasicDetails_Sheet1.Cells(j, 19).Text <> "" And sprBasicDetails_Sheet1.Cells(j, 20).Text = "" Then
                strText = " Please give proper Phone No  if STD code of Assessee is given in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 21 ----------------------------

            ' Checking Mobile Number of Assessee
            If sprBasicDetails_Sheet1.Cells(j, 21).Text = "" Then
                strText = "Please provide Mobile Number of Assessee in Row No " & j + 1 & " of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If
            ' This is separate from the presence check, so an empty mobile cell gets both
            ' messages. Only the length of ten is tested.
            If Len(sprBasicDetails_Sheet1.Cells(j, 21).Text) <> 10 Then
                strText = "Please provide Valid 10 Digit Mobile Number Of Assessee In Row No  " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If
            '------------------------------ COLUMN - 22 ----------------------------

            ' Checking Yes/No whether Assessed To tax under Income Tax act
            If sprBasicDetails_Sheet1.Cells(j, 22).Text = "" Then
                strText = "Please give Yes/No whether Assessed To tax under Income Tax act In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 24 ----------------------------

            ' Checking Estimated Income For which declaration Is made
            If sprBasicDetails_Sheet1.Cells(j, 24).Text = "" Then
                strText = "Please Enter Estimated Income For which declaration Is made In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 25 ----------------------------

            ' Checking Estimated Total Income Of the  PY 
            If sprBasicDetails_Sheet1.Cells(j, 25).Text = "" Then
                strText = "Please Enter Estimated Total Income Of the PY In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 26 ----------------------------

            ' Checking Total No. Of Form No. 15H filed 
            If sprBasicDetails_Sheet1.Cells(j, 26).Text = "" Then
                strText = "Please Enter valid Total No. Of Form No. 15H filed In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 27 ----------------------------

            ' Checking aggregate Amount Of Income For which form No. 15 Filed
            If sprBasicDetails_Sheet1.Cells(j, 27).Text = "" Then
                strText = "Please Enter valid aggregate Amount Of Income For which form No. 15 Filed In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 28 ----------------------------

            ' Checking Date On which Declaration Is received 
            If sprBasicDetails_Sheet1.Cells(j, 28).Text = "__/__/" Or sprBasicDetails_Sheet1.Cells(j, 28).Text = "" Then
                ' A masked date cell with nothing typed can show the mask text "__/__/", so that
                ' text counts as no date, just like an empty cell.
                strText = "Please Enter the Date On which Declaration Is received In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 29 ----------------------------

            ' Checking Amount of Income paid 
            If sprBasicDetails_Sheet1.Cells(j, 29).Text = "" Then
                strText = "Please Enter the Amount Of Income Paid In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 30 ----------------------------

            ' Checking Date On which income has been Paid/Credited 
            If sprBasicDetails_Sheet1.Cells(j, 30).Text = "__/__/" Or sprBasicDetails_Sheet1.Cells(j, 30).Text = "" Then
                ' Same no-date rule as the receipt date in column 28.
                strText = "Please Enter the Date On which income has been Paid/Credited In Row No " & j + 1 & " Of Basic Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            ' CHecking For Income Details For that Particular UIN.
            cntFlag = False

            ' Searches only column 1 of the Income Details grid, from row 0 to its last non-empty
            ' row, for the column 2 text of this Basic Details row. Every UIN in Basic Details
            ' therefore needs at least one income row.
            Dim rtn_1 As FarPoint.Win.Spread.SearchFoundFlags = sprIncomeDetails.Search(0, strUINnumber, False, False, _
                                        False, False, True, _
                                        False, False, _
                                        False, 0, 1, _
                                        sprIncomeDetails_Sheet1.NonEmptyRowCount - 1, 1, _
                                        intFoundRow, intFoundCol)
            ' The loop exits on its first pass, so it works as a single test. cntFlag becomes True
            ' only when the search returns CellFound.
            While rtn_1 = FarPoint.Win.Spread.SearchFoundFlags.CellFound
                cntFlag = True
                Exit While
            End While

            If cntFlag = False Then
                ' This message names the UIN rather than a row number, because the missing data
                ' lives in the other grid.
                strText = "Income Details For UIN : " & strUINnumber & " Not given in Income Details Sheet "
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If
        Next


        '----------------------------------- INCOME DETAILS ---------------------------------------------


        For j As Integer = 0 To sprIncomeDetails_Sheet1.NonEmptyRowCount - 1

            '------------------------------ COLUMN - 1 ----------------------------

            ' Checking	UIN of relevant investment/account, etc
            If sprIncomeDetails_Sheet1.Cells(j, 1).Text = "" Then
                ' Income rows are checked only for presence, in columns 1, 3, 4, 5 and 6.
                strText = "Please Select UIN  from dropdown in Row No " & j + 1 & " of Income Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 3 ----------------------------

            ' Checking	Identification No. of relevant investment/account,etc 
            If sprIncomeDetails_Sheet1.Cells(j, 3).Text = "" Then
                strText = "Please Enter Identification No. of relevant investment/account,etc in Row No " & j + 1 & " of Income Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 4 ----------------------------

            ' Checking	Section
            If sprIncomeDetails_Sheet1.Cells(j, 4).Text = "" Then
                strText = "Please Select Section from Dropdown in Row No " & j + 1 & " of Income Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 5 ----------------------------

            ' Checking	Nature of Income
            If sprIncomeDetails_Sheet1.Cells(j, 5).Text = "" Then
                strText = "Please Enter Nature of Income in Row No " & j + 1 & " of Income Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

            '------------------------------ COLUMN - 6 ----------------------------

            ' Checking	Amount of Income
            If sprIncomeDetails_Sheet1.Cells(j, 6).Text = "" Then
                strText = "Please Enter Amount of Income in Row No " & j + 1 & " of Income Details"
                WriteErrorFile(intRes, strText)
                intRes = intRes + 1
            End If

        Next

        ' Checking Duplicate S.No
        dtDuplicate = New DataTable
        ' The inner query lists the distinct SNO values saved for this FY, assessee, quarter and
        ' return type. Text values pass through QuoteSqlText, while AssesseeNo is inserted as a
        ' bare number from the label.
        strQuery_U = "Select Distinct SNO From TDS_Form15HSupBasicDetail  Where FY='" & QuoteSqlText(lblFY.Text) & "'  And AssesseeNo = " & lblAssesseeNo.Text & " And Quarter='" & QuoteSqlText(cboQuarter.Text) & "' And ReturnType ='" & QuoteSqlText(cboReturnType.Text) & "'"
        ' The outer query counts those SNO values across all quarters of the same FY, assessee and
        ' return type, and keeps those counted more than once. For example, SNO 7 saved in both Q1
        ' and Q2 has a count of 2 and is reported when validating either quarter.
        strQuery = "Select SNO,Count(SNO) " & _
               " From TDS_Form15HSupBasicDetail" & _
               " Where FY ='" & QuoteSqlText(lblFY.Text) & "' And AssesseeNo = " & lblAssesseeNo.Text & _
               " And ReturnType ='" & QuoteSqlText(cboReturnType.Text) & "'" & _
               " And SNO IN(" & strQuery_U & ")" & _
               " Group by SNO" & _
               " Having Count(SNO) > 1"

        ' The check reads saved rows, not the grid, so unsaved edits are not seen here.
        ' btnValidateData_Click saves first when blnFormChange is set.
        dtDuplicate = GetTable(strQuery)

        For z As Integer = 0 To dtDuplicate.Rows.Count - 1
            Dim dr As DataRow
            dr = dtDuplicate.Rows(z)
            ' One message is written for each reused SNO returned by the query.
            strText = "SNO " & dr("SNO").ToString & " is already utilized in other quarter of this F.Y. S.No. Must be unique within FY i.e. if in Q1 you have given S.No. 1 to 25 then in Q2 it must not contains S.No. 1 to 25 i.e. it must be other than 1 to 25 like 26, 27...etc."
            WriteErrorFile(intRes, strText)
            intRes = intRes + 1
        Next


        ' Success is judged by whether any row of the validation grid has text, not by intRes.
        If sprValidation_Sheet1.NonEmptyRowCount > 0 Then
            ErrFlag = False
        End If

        ' There are four outcomes. No errors with 0 means validation succeeded. Errors with 1
        ' means the file exists but has errors. No errors with 1 means the XML succeeded. Only the
        ' two error-free branches set blnCheckXMLFileForValidation to True.
        If ErrFlag = True And intButton = 0 Then
            MsgBox("Data Validation Successfully.")
            blnCheckXMLFileForValidation = True
        ElseIf ErrFlag = False And intButton = 1 Then
            MsgBox("XML file Generated in " & filePath & " but Error found During Validation.", MsgBoxStyle.Critical)
            tab15H.SelectTab(2)
        ElseIf ErrFlag = True And intButton = 1 Then
            MsgBox("XML Generated Successfully.")
            blnCheckXMLFileForValidation = True
        Else
            ' This covers errors with intButton 0, plus any other intButton value left unmatched
            ' above. It switches to the tab at index 2, as the error branch for 1 does, so the
            ' messages are in view.
            tab15H.SelectTab(2)
        End If
L0:
        Exit Sub
L1:
        ' Shows the runtime error description. Resume L0 then leaves through Exit Sub, skipping
        ' the remaining checks.
        MsgBox("Error at FrmForm15HSupplement : CheckXMLFileForValidation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strText As String)
        ' The grid holds 50 rows right after validation resets it, so this condition is met from
        ' the first call, and every message adds one row. Because intRes starts at 0, the row
        ' being written always lies inside the grown grid.
        If sprValidation_Sheet1.RowCount >= 50 Then
            sprValidation_Sheet1.RowCount = sprValidation_Sheet1.RowCount + 1
        End If
        ' Only column 0 is written. The row index comes from the caller's running counter.
        sprValidation_Sheet1.Cells(IntRowNum, 0).Text = strText
    End Sub

    Private Shared Function QuoteSqlText(ByVal value As String) As String
        ' Nothing becomes an empty string. Otherwise each single quote is doubled so the value
        ' stays inside its SQL quotes; for example, a'b becomes a''b.
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Sub btnValidateData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateData.Click
        ' Unsaved changes are saved first because the S.No check reads the database table, not the
        ' grid.
        If blnFormChange Then
            btnSave_Click(sender, e)
        End If
        ' Passing 0 selects the validate-button outcomes in the final message branches.
        CheckXMLFileForValidation(0)
    End Sub

    Private Sub btnImportXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportXML.Click
        On Error GoTo L1
        Dim objFilePath As New OpenFileDialog
        objFilePath.DefaultExt = ".xml"
        objFilePath.Filter = "XML File (*.xml)|*.xml"
        ' The dialog offers only .xml files. Pressing Cancel leaves before any import happens.
        If objFilePath.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Any error raised during the import is caught by L1 below and shown as a message box.
        ImportFromXML(objFilePath.FileName)
L0:
        Exit Sub
L1:
        ' Shows the error description. Resume L0 then exits the handler normally.
        MsgBox("Error at FrmForm15HSupplement : btnImportXML_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
