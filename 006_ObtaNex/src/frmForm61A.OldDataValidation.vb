' Validates a Form 61A return before the output file is built. It checks the filer and
' verification fields on the form, then queries the year's transaction detail table for rows that
' have an amount but a zero joint party count. It then walks the transaction grid row by row,
' checking dates, the transacting party and the filer's branch address. Each failure sets
' blnErrExists and appends a numbered message to txtError. At the end the error tab is either
' selected with a warning or removed with a success prompt. Any runtime error jumps to ErrPart,
' which stops all further checking.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports iTextSharp.text
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports FarPoint.Win.Spread.PrintInfo
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

#Region "v241 Validate Data ( Old )"
    ''' <summary>
    ''' Expects lblFY to hold a year pair such as "2016-2017", because it builds both the table name
    ''' and the date window. Expects lblAssesseeNo and cboReturnType to identify the rows being
    ''' validated. Results are reported only through txtError, the tab control and message boxes;
    ''' nothing is returned.
    ''' </summary>
    Private Sub ValidateDateOld()
        ' A failure anywhere, such as a lost database connection or an unreadable date cell, skips
        ' every remaining check and the final tab handling. Messages already written to txtError
        ' stay visible.
        On Error GoTo ErrPart
        ' These strings are reused. strSeventhPart first holds the table name, then each row's
        ' address parts. The party address and the branch address load the same four variables in
        ' turn.
        Dim strSeventhPart As String
        Dim strEighthPart As String
        Dim strNinthPart As String
        Dim strTenthPart As String
        Dim strFiftenthPart As String
        Dim sqlstmt As String
        ' Numbers the messages 1, 2, 3 and so on. It starts at 1 and is bumped after each append,
        ' so its final value is one more than the number of messages written.
        Dim lngErrCount As Long
        ' The only value the final branch reads to decide between the error tab and the success
        ' message.
        Dim blnErrExists As Boolean

        ' Holds the SrNo value from the database while the SQL rows are read. Holds the zero-based
        ' grid row index in the grid loop. Row numbers in the two kinds of message therefore come
        ' from different sources.
        Dim r As Long
        ' Receives the Val of grid column 0, which the row messages call the joint transaction
        ' party count. A value above zero turns on most transaction checks.
        Dim vas As Object

        lngErrCount = 1
        blnErrExists = False
        ' Inserts the error tab at position 2 only if it is not already there. This ensures the
        ' tab exists for either SelectTab or Remove at the end.
        If tab61A.Contains(TabPage3) = False Then tab61A.TabPages.Insert(2, TabPage3)
        ' Clears the previous run's messages so numbering restarts at 1 with a fresh list.
        txtError.Text = ""
        'Filer and Other Doner's Information
        If txtTAN.Text = "" Then
            blnErrExists = True
            ' Every message is built as line break, number, two spaces, text, line break. The
            ' first blank TAN entry therefore reads "1.  Part-A - General Info : ...", and
            ' consecutive entries are separated by a blank line.
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : Please give the Correct TAN of the Filer" & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtName.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : Please give Name of the Filer" & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        ' PAN is mandatory for every status except the exact text "Government Office". A blank
        ' status still demands a PAN here, and it is also reported by the status check below.
        If cboStatus.Text <> "Government Office" And txtPAN.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : Please give PAN of the Filer" & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        ' Reported only when all four address parts are empty; any one filled part satisfies it.
        If txtFlat.Text = "" And txtFloor.Text = "" And txtBuilding.Text = "" And txtSector.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address at Lease Flat No. Or Floor No. Or Buildig Name Or Block/Sector should be given." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtRoad.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address give the Road Street." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtColony.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address give the Locality / Colony." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtCity.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address give the City of the Filer." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If cboDistrict.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address give the District of the Filer." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If cboState.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In Address give the State of the Filer." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        ' Accepts only these seven status texts. A blank combo or any typed variant falls to Case
        ' Else.
        Select Case cboStatus.Text
            Case "Individual", "Company", "Firm", "Hindu Undivided Family", "Government Office", "Banks", "Others"

            Case Else
                blnErrExists = True
                txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : Status in Point 5 is either blank or not as per the provided in the dropdown list. Please select the appropriate status." & vbCrLf
                lngErrCount = lngErrCount + 1

        End Select

        ' Only emptiness is tested here. A non-numeric or negative entry passes, despite the ">=
        ' 0" wording.
        If txtTotalTransaction.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In point 8 Total No. of Transaction is blank. It should be >= 0" & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtTotalValueOfTrans.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In point 9 Total Value of All Transaction is blank. It should be >= 0" & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If cboCITCode.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In point 7 Jurisdictional CIT ( CIB ) Code is not selected." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If cboMedium.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Part-A - General Info : In point 11 Medium of AIR i.e CD, Floppy, Internet, DVD, Other not selected." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If


        'Check at least one Details of Person responsible for furnish the information
        If txtPRName.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Verification : Name of the Authorize Person not given in Verification Tab." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtDesignation.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Verification : Designation of the Authorize Person not given in Verification Tab." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtPRFatherName.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Verification : Son/Daughter of the Authorize Person not given in Verification Tab." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If
        If txtPlace.Text = "" Then
            blnErrExists = True
            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Verification : Place of Authorize Person in Verification should not be blank." & vbCrLf
            lngErrCount = lngErrCount + 1
        End If


        ' Query for transactions with an amount but no joint transaction party count.

        strSeventhPart = "AIR_Form_61A_Trans_Detail_" & Replace(lblFY.Text, "-", "_")
        ' The table name follows the financial year. For example, "2016-2017" becomes
        ' AIR_Form_61A_Trans_Detail_2016_2017. Single quotes in the return type are doubled before
        ' it is placed inside the SQL literal. The SQL Server text converts JointTransPartyCount
        ' to int before comparing it, while the MySQL text compares the column directly.
        If blnIsMySql = False Then
            sqlstmt = "Select SrNo From " & strSeventhPart & "  WHERE AssesseeNo =" & Str(lblAssesseeNo.Text) & " AND ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'  And Convert(int,JointTransPartyCount)=0 And TransAmount >  0 "
        Else
            sqlstmt = "Select SrNo From " & strSeventhPart & "  WHERE AssesseeNo =" & Str(lblAssesseeNo.Text) & " AND ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'  And JointTransPartyCount =0 And TransAmount >  0 "
        End If

        ' Both calls run before a reader is opened, so the query below relies on whatever
        ' connection and table state they leave.
        DataGateway.CheckDatabaseConnection()
        CheckAIR_Form_61A_Trans_Detail_Table()
        ' The two branches differ only in reader type; the row handling and message text are
        ' identical.
        If blnIsMySql = False Then
            Dim dr As SqlDataReader
            dr = Connect.GetReader(sqlstmt)
            'Each row returned is an error, so insert error message into the error textbox.
            Do While dr.Read
                ' A null SrNo is reported as row 0.
                r = IIf(IsDBNull(dr("SrNo")) = True, 0, dr("SrNo"))
                blnErrExists = True
                txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Joint Transaction Party Count must be >= 1 if Transaction Amount > 0" & vbCrLf
                lngErrCount = lngErrCount + 1
            Loop
            ' The reader is closed before the grid loop starts.
            dr.Close()
        Else
            Dim dsMysql As MySql.Data.MySqlClient.MySqlDataReader
            dsMysql = Connect.GetReaderMysql(sqlstmt)
            'Each row returned is an error, so insert error message into the error textbox.
            Do While dsMysql.Read
                r = IIf(IsDBNull(dsMysql("SrNo")) = True, 0, dsMysql("SrNo"))
                blnErrExists = True
                txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Joint Transaction Party Count must be >= 1 if Transaction Amount > 0" & vbCrLf
                lngErrCount = lngErrCount + 1
            Loop
            dsMysql.Close()
        End If

        'For the Transaction details grid check the authenticity of the datafor each transaction
        If sprTranDetail_Sheet1.NonEmptyRowCount > 0 Then
            For r = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                ' The status label shows a 1-based row number, while the messages below print the
                ' zero-based r. Grid row 0 is shown as "Validating Row. 1" but reported as "Row
                ' No. :0".
                lblStatus.Text = "Validating Row. " & r + 1
                ' Lets the status label repaint and keeps the window responsive during long grids.
                ' The form also processes user input while validation is running.
                Application.DoEvents()

                ' Val returns 0 for an empty or non-numeric cell and reads leading digits
                ' otherwise. For example, "3abc" gives 3 and "abc" gives 0. Rows with 0 skip the
                ' date checks and every branch check.
                vas = Val(sprTranDetail_Sheet1.Cells(r, 0).Value)
                ' A blank date is an error only when vas is above zero. When vas is 0 the Else
                ' branch is entered, but its inner test fails, so nothing is checked.
                If (sprTranDetail_Sheet1.Cells(r, 3).Text) = "" And (vas > 0) Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " If Joint Transaction Party Count > 0  then Date of Transaction Must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If vas > 0 Then
                        ' The financial-year window runs from 1 April of the first four characters
                        ' of lblFY to 31 March of the last four. For example, "2016-2017" gives
                        ' 01/04/2016 to 31/03/2017. The bounds are built with DateSerial, and CDate
                        ' reads the cell text with the current culture. A date cell that CDate cannot
                        ' read raises an error that jumps to ErrPart, and the remaining rows are
                        ' not checked.
                        If ((CDate(sprTranDetail_Sheet1.Cells(r, 3).Text) > DateSerial(CInt(Strings.Right(Replace(lblFY.Text, "-", "_"), 4)), 3, 31) Or CDate(sprTranDetail_Sheet1.Cells(r, 3).Text) < DateSerial(CInt(Strings.Left(Replace(lblFY.Text, "-", "_"), 4)), 4, 1)) And vas > 0) Then
                            blnErrExists = True
                            txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Date of Transaction Must be within the F.Y. for which you are fling the return." & vbCrLf
                            lngErrCount = lngErrCount + 1
                        End If
                    End If
                End If
                'Part II
                '4. Name of the transacting party 
                If sprTranDetail_Sheet1.Cells(r, 4).Text = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Name of the Transacting party must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Len(sprTranDetail_Sheet1.Cells(r, 4).Text) > 75 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Name of the Transacting party must be of 75 Character Only" & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                '5. PAN of the transacting party
                'Valid PAN of the transacting party
                If sprTranDetail_Sheet1.Cells(r, 5).Text <> "" Then
                    If CheckPan(sprTranDetail_Sheet1.Cells(r, 5).Text) = False Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Invalid PAN of Transacting Party" & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If
                '6.Government / Non Goverment Indicator
                If sprTranDetail_Sheet1.Cells(r, 6).Text = "" Then
                    If sprTranDetail_Sheet1.Cells(r, 5).Text = "" Or sprTranDetail_Sheet1.Cells(r, 5).Text = "INVALIDPAN" Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " If PAN of Transacting Party is Blank or 'INVALIDPAN' then Government/Non-Government Indicator must be selected" & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If
                ' Transacting party address parts are checked on every row using untrimmed text.
                ' The limits are 8 for flat, 3 for floor, 25 for building and 4 for block. A part
                ' padded with spaces can exceed its limit.
                strSeventhPart = sprTranDetail_Sheet1.Cells(r, 8).Text

                'Flat/ House No.
                If Len(strSeventhPart) > 8 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Flat No./ House No./ Premises No. can not be more than 8 character" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                strEighthPart = sprTranDetail_Sheet1.Cells(r, 9).Text
                'Floor No 
                If Len(strEighthPart) > 3 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Floor No  can not be more than 3 character" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                'Bldg Name
                strNinthPart = sprTranDetail_Sheet1.Cells(r, 10).Text
                If Len(strNinthPart) > 25 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Building Name  can not be more than 25 character" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                'Block/ Sector
                strTenthPart = sprTranDetail_Sheet1.Cells(r, 11).Text
                If Len(strTenthPart) > 4 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Block/ Sector  can not be more than 4 character" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If
                'At least any one 

                If strSeventhPart = "" And strEighthPart = "" And strNinthPart = "" And strTenthPart = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " At Leaset one address should be provided i.e. Address of Transacting Party -- Flat No./ House No./ Premises No. Or Address of Transacting Party -- Floor No Or Address of Transacting Party -- Building Name Or  Address of Transacting Party -- Block/ Sector" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                ' Road, street or colony must be non-empty and at most 60 characters; the length
                ' check runs only when the cell is not empty.
                strFiftenthPart = sprTranDetail_Sheet1.Cells(r, 12).Text
                If strFiftenthPart = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Road/ Street/ Locality Colony must be provided" & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Len(strFiftenthPart) > 60 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- Road/ Street/ Locality Colony must be length >0 and <= 60." & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                'City in Address of Transacting Party
                If sprTranDetail_Sheet1.Cells(r, 13).Text = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- City must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Len(sprTranDetail_Sheet1.Cells(r, 13).Text) > 25 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- City provided must be of length  >0 and <= 25." & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                'check if District is blank
                Dim stCode As String = Trim(sprTranDetail_Sheet1.Cells(r, 14).Text)
                If sprTranDetail_Sheet1.Cells(r, 15).Text = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- District must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else

                    ' The district text is trimmed and upper-cased before the lookup. The state
                    ' check comes after this one, so a row missing both can get a district message
                    ' before its state message.
                    If DistrictNameToCode(Trim(sprTranDetail_Sheet1.Cells(r, 15).Text.Trim.ToUpper), stCode) = "" Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- District Name provided is not valid for the State Selected." & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                If sprTranDetail_Sheet1.Cells(r, 14).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of Transacting Party -- State must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                ' PIN is optional. When present, only its trimmed length is tested: six characters
                ' of any kind pass, and five or seven fail.
                If sprTranDetail_Sheet1.Cells(r, 16).Text.Trim() <> "" And (Not Len(sprTranDetail_Sheet1.Cells(r, 16).Text.Trim()) = 6) Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Invalid Address of Transacting Party -- PIN code must be of 6 digit" & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                'then Mode of transaction i.e. 01:Cash; 02:Cheque/draft; 03:others must be provided.

                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 17).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Mode of transaction must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If
                'then Transaction Code must be provided.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 19).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Transaction Code must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If
                ' The Else branch is reached both when the name is filled and when vas is 0 or
                ' less. That is why the inner test repeats the vas check before applying the 75
                ' character limit.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 20).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Name of Filer's Office/Branch where transaction took place must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Val(vas) > 0 And Len(sprTranDetail_Sheet1.Cells(r, 20).Text.Trim()) > 75 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Name of Filer's Office/Branch where transaction took place must be between length >0 and <=75." & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                ' Branch address parts are trimmed, unlike the party address parts. They use the
                ' same 8, 3, 25 and 4 limits, and every test here applies only when vas is above
                ' zero.
                strSeventhPart = sprTranDetail_Sheet1.Cells(r, 21).Text.Trim()

                'Flat/ House No.
                If Len(strSeventhPart) > 8 And Val(vas) > 0 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Flat No./ House No./ Premises No. can not be more than 8 character." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                strEighthPart = sprTranDetail_Sheet1.Cells(r, 22).Text.Trim()
                'Floor No.
                If Len(strEighthPart) > 3 And Val(vas) > 0 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Floor No can not be more than 3 character." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                strNinthPart = sprTranDetail_Sheet1.Cells(r, 23).Text.Trim()
                'Bldg Name
                If Len(strNinthPart) > 25 And Val(vas) > 0 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Building Name can not be more than 25 character." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                strTenthPart = sprTranDetail_Sheet1.Cells(r, 24).Text.Trim()
                'Block/ Sector
                If Len(strTenthPart) > 4 And Val(vas) > 0 Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Block/ Sector can not be more than 4 character." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                ' Because the values are trimmed, a part holding only spaces counts as empty here.
                If Val(vas) > 0 And strSeventhPart = "" And strEighthPart = "" And strNinthPart = "" And strTenthPart = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " At least one of the address must be provided Address of filer's Office / Branch where transaction took place -- Flat No. Or Floor No Or Building Name Or Block Sector ." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If

                ' Road, street or colony for the branch is required with a 60 character limit. The
                ' Else branch repeats the vas test for the same reason as the branch name above.
                strFiftenthPart = sprTranDetail_Sheet1.Cells(r, 25).Text.Trim()
                If Val(vas) > 0 And strFiftenthPart = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Road/ Street/ Locality Colony must be provided" & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Val(vas) > 0 And Len(strFiftenthPart) > 60 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- Road/ Street/ Locality Colony can not be more than 60 Character" & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                ' Branch city is required with a 25 character limit, gated on vas as above.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 26).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- City must be provided" & vbCrLf
                    lngErrCount = lngErrCount + 1
                Else
                    If Val(vas) > 0 And Len(sprTranDetail_Sheet1.Cells(r, 26).Text.Trim()) > 25 Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- City can not be more than 25 Character" & vbCrLf
                        lngErrCount = lngErrCount + 1
                    End If
                End If

                Dim strOff1 As String
                ' The branch state is trimmed and upper-cased before being paired with the
                ' district. The party state above is passed without upper-casing.
                strOff1 = sprTranDetail_Sheet1.Cells(r, 27).Text.Trim().ToUpper()
                ' Mirrors the party district logic. The Else lookup runs only when vas is above
                ' zero, so a blank district on a zero row is ignored.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 28).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- District must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1

                Else
                    If Val(vas) > 0 And DistrictNameToCode(Trim(sprTranDetail_Sheet1.Cells(r, 28).Text.Trim.ToUpper), strOff1) = "" Then
                        blnErrExists = True
                        txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- District given is not valid for the State Selected." & vbCrLf
                        lngErrCount = lngErrCount + 1

                    End If

                End If

                ' Branch state is required only for rows with vas above zero, and it is checked
                ' after the district.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 27).Text.Trim() = "" Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- State must be provided." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If
                ' Branch PIN is optional and, like the party PIN, is checked only for a trimmed
                ' length of exactly six. This check also applies only when vas is above zero.
                If Val(vas) > 0 And sprTranDetail_Sheet1.Cells(r, 29).Text.Trim() <> "" And (Not Len(sprTranDetail_Sheet1.Cells(r, 29).Text.Trim()) = 6) Then
                    blnErrExists = True
                    txtError.Text = txtError.Text & vbCrLf & lngErrCount & ".  Transaction Details Row No. :" & r & " Address of filer's Office / Branch where transaction took place -- PIN code is not valid." & vbCrLf
                    lngErrCount = lngErrCount + 1
                End If
                '*******End of Part III
            Next
        End If

        ' The count is not consulted; blnErrExists alone picks the outcome. On success the error
        ' tab is removed again, so it disappears until the next run reinserts it.
        If blnErrExists = True Then
            tab61A.SelectTab(TabPage3)
            MsgBox("Error Found during the Primary Validation of Software", MsgBoxStyle.Information)
        Else
            tab61A.TabPages.Remove(TabPage3)
            MsgBox("Primary Validation of Software Completed Successfully. Click e-AIR button to generate AIR file.")
        End If
TheEnd:
        ' Normal exit point, also reached through Resume after an error.
        Exit Sub
ErrPart:
        ' Shows the runtime error text. Resume TheEnd clears the error and leaves the sub, so
        ' TabPage3 stays inserted and no pass or fail message is shown.
        MsgBox("Error at frmForm61A-ValidateData :" & Err.Description)
        Resume TheEnd
    End Sub

#End Region
End Class
