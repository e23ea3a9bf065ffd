' Runs the form's primary validation of a Form 61A return before the e-AIR file is built, and
' gathers each failed rule as one text row in a single error table rather than stopping at the
' first failure. ValidateData first checks the Part-A header and verification fields on the form.
' It then queries the financial-year transaction table in SQL Server or MySQL for rows that have
' an amount but no joint party, and finally walks each non-empty row of the transaction grid
' column by column. At the end the error tab is shown bound to that table when the error flag was
' raised, or removed when it was not. A runtime error, such as date text that cannot be parsed,
' jumps to the handler and ends validation with a message box.
Imports FarPoint.Win.Spread
Imports System.IO
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each check that fails appends a message row to dtError. The rows keep the order in which the
    ''' checks run: header, verification, database query, then grid rows top to bottom.
    ''' blnCheckForError, not the row count of dtError, decides which outcome is shown at the end.
    ''' </summary>
    Private Sub ValidateData()
        ' Any runtime error from here on, such as a failed CDate, a database error or a grid
        ' access error, skips all remaining checks and goes to Err_Handler. The error tab is then
        ' left as it stood and is not rebound.
        On Error GoTo Err_Handler
        Dim dtError As New DataTable
        Dim drNewRow As DataRow
        Dim sqlString As String
        Dim dtAIR_Form_26Q_Control As DataTable
        Dim strReportPAN As String
        Dim strReportName As String
        Dim strReportStatus As String
        Dim i, J, K As Long
        Dim dblReportTotalTrans As Object
        Dim dblReportValueOfTrans As Double
        Dim sngTotalAmt As Double
        Dim strReportFlatDoorBlock As String
        Dim strReportPremiseBuilding As String
        Dim strReportRoadStreet As String
        Dim strReportAreaLocality As String
        Dim strReportCityTownDistrict As String
        Dim strReportState As String
        Dim strReportCountry As String
        Dim strReportPinCode As String
        Dim blnError As Boolean
        Dim dtInvalidList As List(Of Long)
        Dim lSrNo As Long
        Dim lTransSrNo As Long
        Dim sAddr As String
        Dim sFlat As String
        Dim sFloor As String
        Dim sBuilding As String
        Dim sBlock As String
        Dim sCity As String
        Dim bCorrectDistrict As Boolean
        Dim sDistrict As String
        Dim dblValues As Object
        Dim sPinCode As String
        Dim strState As String

        Dim sDeductorPANList As String
        Dim sTransPartyPANList As String
        Dim sPANList() As String
        Dim sAckNo As String
        Dim lCount As Long
        Dim sTempPinCode As String
        Dim sSubmitter As String
        Dim bValidFormat As Boolean
        Dim dtValidateDetail As New DataTable
        Dim sTAN As String, sPCATAN As String

L_ADD:
        ' These are reset because sAddr is reused for several grid columns inside the row loop.
        sAddr = Nothing
        sCity = Nothing
        sDistrict = Nothing

        ' The table has one column, and each failure is one row of free text in it. It becomes the
        ' DataSource of the error sheet only when the error flag is set.
        dtError.TableName = "Report"
        dtError.Columns.Add("ValidationError")

        ' The error tab is put back at position 2 on each run because a run with no errors removes
        ' it further down. Without this, SelectTab on a failure would target a page that is not in
        ' the control.
        If tab61A.Contains(TabPage3) = False Then
            tab61A.TabPages.Insert(2, TabPage3)
        End If

        txtError.Text = ""
        Dim blnCheckForError As Boolean
        blnCheckForError = False
        ' lSrNo starts at 1 here, but the shown code never uses it to number the messages. Grid
        ' messages use i + 1 and database messages use SrNo.
        lSrNo = 1

        strReportPAN = ""

        If txtTAN.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : Please give the Correct TAN of the Filer"
            dtError.Rows.Add(drNewRow)
        End If

        strReportName = Me.txtName.Text
        If txtName.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : Please give Name of the Filer"
            dtError.Rows.Add(drNewRow)
        End If

        strReportPAN = txtPAN.Text
        ' A PAN is required for every status except "Government Office". A blank PAN with any
        ' other status, including a blank status, is flagged.
        If cboStatus.Text <> "Government Office" And txtPAN.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : Please give PAN of the Filer"
            dtError.Rows.Add(drNewRow)

        End If

        ' Only one error is raised for the four address parts together. Any single non-blank part
        ' of flat, floor, building or sector is enough to pass.
        If txtFlat.Text = "" And txtFloor.Text = "" And txtBuilding.Text = "" And txtSector.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address at Lease Flat No. Or Floor No. Or Buildig Name Or Block/Sector should be given."
            dtError.Rows.Add(drNewRow)
        End If


        If txtRoad.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address give the Road Street."
            dtError.Rows.Add(drNewRow)
        End If

        If txtColony.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address give the Locality / Colony."
            dtError.Rows.Add(drNewRow)
        End If

        If txtCity.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address give the City of the Filer."
            dtError.Rows.Add(drNewRow)
        End If

        If cboDistrict.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address give the District of the Filer."
            dtError.Rows.Add(drNewRow)
        End If

        If cboState.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In Address give the State of the Filer."
            dtError.Rows.Add(drNewRow)
        End If

        strReportStatus = cboStatus.Text

        ' Listed statuses fall into the empty first branch and pass. Any other text, including
        ' blank or a value typed in that is not in the dropdown list, is reported.
        Select Case cboStatus.Text
            Case "Individual", "Company", "Firm", "Hindu Undivided Family", "Government Office", "Banks", "Others"
            Case Else
                blnCheckForError = True
                drNewRow = dtError.NewRow()
                drNewRow("ValidationError") = "Part-A - General Info : Status in Point 5 is either blank or not as per the provided in the dropdown list. Please select the appropriate status."
                dtError.Rows.Add(drNewRow)
        End Select

        ' Only emptiness is checked here. A non-numeric or negative entry in either total is not
        ' tested by this method.
        If txtTotalTransaction.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In point 8 Total No. of Transaction is blank. It should be >= 0"
            dtError.Rows.Add(drNewRow)
        End If


        If txtTotalValueOfTrans.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In point 9 Total Value of All Transaction is blank. It should be >= 0"
            dtError.Rows.Add(drNewRow)
        End If

        If cboCITCode.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In point 7 Jurisdictional CIT ( CIB ) Code is not selected."
            dtError.Rows.Add(drNewRow)
        End If


        If cboMedium.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Part-A - General Info : In point 11 Medium of AIR i.e CD, Floppy, Internet, DVD, Other not selected."
            dtError.Rows.Add(drNewRow)
        End If

        ' Verification details
        If txtPRName.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Verification : Name of the Authorize Person not given in Verification Tab."
            dtError.Rows.Add(drNewRow)
        End If


        If txtDesignation.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Verification : Designation of the Authorize Person not given in Verification Tab."
            dtError.Rows.Add(drNewRow)
        End If

        If txtPRFatherName.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Verification : Son/Daughter of the Authorize Person not given in Verification Tab."
            dtError.Rows.Add(drNewRow)
        End If

        If txtPlace.Text = "" Then
            blnCheckForError = True
            drNewRow = dtError.NewRow()
            drNewRow("ValidationError") = "Verification : Place of Authorize Person in Verification should not be blank."
            dtError.Rows.Add(drNewRow)
        End If


        '-----------------------------

        sSubmitter = cboSubmitter.Text

        '------------------------------------------------------------------------------------------------------------------
        ' Transactions with an amount but no joint transaction party
        sqlString = "Select SrNo From " & "AIR_Form_61A_Trans_Detail_" & Replace(lblFY.Text, "-", "_") & "  WHERE AssesseeNo =" & Str(lblAssesseeNo.Text) & " AND ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'  And Convert(int,JointTransPartyCount)=0 And TransAmount >  0 "

        ' This is called before either query is built into a reader against the financial-year
        ' table.
        Call CheckAIR_Form_61A_Trans_Detail_Table()

        ' blnIsMySql chooses the provider. Both branches find the same rows and produce the same
        ' message text. They differ only in how the count is compared and how the values are
        ' passed.
        If blnIsMySql = False Then
            ' The table name comes from lblFY with hyphens turned to underscores, so "2015-2016"
            ' queries AIR_Form_61A_Trans_Detail_2015_2016. In the string built above, single
            ' quotes in the return type are doubled so that they stay inside the SQL literal.
            Dim dr As SqlDataReader = GetReader(sqlString)
            While dr.Read()
                ' A NULL SrNo is reported as row 0. These messages give the stored SrNo, which can
                ' differ from the grid row numbers used in the loop below.
                lTransSrNo = IIf(IsDBNull(dr("SrNo")) = True, 0, dr("SrNo"))

                drNewRow = dtError.NewRow()
                drNewRow("ValidationError") = "Transaction Details Row No. :" & lTransSrNo & " Joint Transaction Party Count must be >= 1 if Transaction Amount > 0"
                dtError.Rows.Add(drNewRow)
            End While
            ' The reader must be closed so its connection is free for later commands.
            dr.Close()
        Else
            ' MySQL has no Convert(int,...): the count is compared as it stands, as ValidateDateOld
            ' does, and the values go as parameters.
            DataGateway.CheckDatabaseConnection()
            Dim cmdMy As New MySqlCommand("Select SrNo From " & "AIR_Form_61A_Trans_Detail_" & Replace(lblFY.Text, "-", "_") & "  WHERE AssesseeNo =@No AND ReturnType=@Type And JointTransPartyCount =0 And TransAmount >  0 ", cnTPTDSMySql)
            ' Val turns the label text into a number. Text that does not start with digits becomes
            ' 0 and so matches AssesseeNo 0.
            cmdMy.Parameters.AddWithValue("@No", Val(lblAssesseeNo.Text))
            cmdMy.Parameters.AddWithValue("@Type", cboReturnType.Text)
            Dim dr As MySqlDataReader = cmdMy.ExecuteReader()
            While dr.Read()
                lTransSrNo = IIf(IsDBNull(dr("SrNo")) = True, 0, dr("SrNo"))
                drNewRow = dtError.NewRow()

                drNewRow("ValidationError") = "Transaction Details Row No. :" & lTransSrNo & " Joint Transaction Party Count must be >= 1 if Transaction Amount > 0"
                dtError.Rows.Add(drNewRow)
            End While
            dr.Close()
        End If
        '-----------------------------------------------------------------------------------------------------------------------
        If sprTranDetail_Sheet1.NonEmptyRowCount > 0 Then
            For i = 0 To sprTranDetail_Sheet1.NonEmptyRowCount - 1
                ' The status label and DoEvents let the form repaint and handle pending input
                ' between rows during a long grid.
                lblStatus.Text = "Validating Row. " & i + 1
                Application.DoEvents()

                ' Column 0 holds the joint transaction party count, as the messages show. Val
                ' gives 0 for blank or non-numeric text, so such rows skip every check below that
                ' depends on dblValues > 0.
                dblValues = Val(sprTranDetail_Sheet1.Cells(i, 0).Value)

                ' A blank date with a count above 0 is reported. A row with a count of 0 falls to
                ' the Else branch, where the inner test again needs a count above 0, so its date
                ' is never checked.
                If (sprTranDetail_Sheet1.Cells(i, 3).Text = "") And dblValues > 0 Then

                    blnCheckForError = True
                    drNewRow = dtError.NewRow()

                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " If Joint Transaction Party Count > 0  then Date of Transaction Must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    ' Date of transaction must fall within the financial year
                    If dblValues > 0 Then
                        ' The financial-year bounds come from lblFY. For "2015-2016", Left 4 gives
                        ' 2015 and Right 4 gives 2016, so the date must lie between 01/04/2015 and
                        ' 31/03/2016 inclusive. Both bounds are built with DateSerial.
                        If ((CDate(sprTranDetail_Sheet1.Cells(i, 3).Text) > DateSerial(CInt(Strings.Right(Replace(lblFY.Text, "-", "_"), 4)), 3, 31)) Or (CDate(sprTranDetail_Sheet1.Cells(i, 3).Text) < DateSerial(CInt(Strings.Left(Replace(lblFY.Text, "-", "_"), 4)), 4, 1))) And dblValues > 0 Then
                            blnCheckForError = True
                            drNewRow = dtError.NewRow()
                            drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Date of Transaction Must be within the F.Y. for which you are fling the return."
                            dtError.Rows.Add(drNewRow)
                        End If
                    End If
                End If

                If sprTranDetail_Sheet1.Cells(i, 4).Text = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Name of the Transacting party must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    ' The 75-character limit counts the text as entered, including any leading or
                    ' trailing spaces.
                    If Len(sprTranDetail_Sheet1.Cells(i, 4).Text) > 75 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Name of the Transacting party must be of 75 Character Only"
                        dtError.Rows.Add(drNewRow)
                    End If
                End If

                ' The PAN is optional here. Only non-blank text is upper-cased and passed to
                ' CheckPan, and a False result is reported.
                If sprTranDetail_Sheet1.Cells(i, 5).Text.ToUpper <> "" Then
                    If CheckPan(sprTranDetail_Sheet1.Cells(i, 5).Text.ToUpper) = False Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = " Transaction Details Row No. :" & i + 1 & " Invalid PAN of Transacting Party"
                        dtError.Rows.Add(drNewRow)
                    End If
                End If

                ' The indicator in column 6 is needed only when the PAN is blank or is the literal
                ' INVALIDPAN in any letter case. With a real PAN it may stay blank.
                If sprTranDetail_Sheet1.Cells(i, 6).Text = "" Then
                    If sprTranDetail_Sheet1.Cells(i, 5).Text = "" Or sprTranDetail_Sheet1.Cells(i, 5).Text.ToUpper = "INVALIDPAN" Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " If PAN of Transacting Party is Blank or 'INVALIDPAN' then Government/Non-Government Indicator must be selected"
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                ' The transacting party's address limits are 8, 3, 25 and 4 characters for flat,
                ' floor, building and block. They are checked on untrimmed text and apply whatever
                ' the count in column 0.
                sAddr = sprTranDetail_Sheet1.Cells(i, 8).Text
                If Len(sAddr) > 8 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Flat No./ House No./ Premises No. can not be more than 8 character"
                    dtError.Rows.Add(drNewRow)
                End If


                sAddr = sprTranDetail_Sheet1.Cells(i, 9).Text
                If Len(sAddr) > 3 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Floor No  can not be more than 3 character"
                    dtError.Rows.Add(drNewRow)
                End If


                sAddr = sprTranDetail_Sheet1.Cells(i, 10).Text
                If Len(sAddr) > 25 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Building Name  can not be more than 25 character"
                    dtError.Rows.Add(drNewRow)
                End If


                sAddr = sprTranDetail_Sheet1.Cells(i, 11).Text
                If Len(sAddr) > 4 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Block/ Sector  can not be more than 4 character"
                    dtError.Rows.Add(drNewRow)
                End If

                ' A row breaking both a length limit and this rule gets separate messages, because
                ' each check runs on its own.
                If sprTranDetail_Sheet1.Cells(i, 8).Text = "" And sprTranDetail_Sheet1.Cells(i, 9).Text = "" And sprTranDetail_Sheet1.Cells(i, 10).Text = "" And sprTranDetail_Sheet1.Cells(i, 11).Text = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " At Leaset one address should be provided " & _
                    "i.e. Address of Transacting Party -- Flat No./ House No./ Premises No. Or " & _
                    "Address of Transacting Party -- Floor No Or " & _
                    "Address of Transacting Party -- Building Name Or  Address of Transacting Party -- Block/ Sector"
                    dtError.Rows.Add(drNewRow)
                End If


                ' A blank value gets the "must be provided" message. The 60-character limit is
                ' checked only when some text is present, so one field never produces both
                ' messages.
                sAddr = sprTranDetail_Sheet1.Cells(i, 12).Text
                If sAddr = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Road/ Street/ Locality Colony must be provided"
                    dtError.Rows.Add(drNewRow)
                Else
                    If Len(sAddr) > 60 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- Road/ Street/ Locality Colony must be length >0 and <= 60."
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                If sprTranDetail_Sheet1.Cells(i, 13).Text = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = " Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- City must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    If Len(sprTranDetail_Sheet1.Cells(i, 13).Text) > 25 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- City provided must be of length  >0 and <= 25."
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                ' sPinCode here holds column 14, the same cell the State check below reads, and it
                ' goes to DistrictNameToCode with the district name. Column 16, checked as the
                ' PIN, is not used for the district lookup.
                sPinCode = Trim(sprTranDetail_Sheet1.Cells(i, 14).Text)

                If sprTranDetail_Sheet1.Cells(i, 15).Text = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- District must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    ' The district is trimmed and upper-cased before the lookup. An empty return
                    ' is treated as a district that does not fit the state given.
                    If DistrictNameToCode(Trim(sprTranDetail_Sheet1.Cells(i, 15).Text.Trim.ToUpper), sPinCode) = "" Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- District Name provided is not valid for the State Selected."
                        dtError.Rows.Add(drNewRow)
                    End If
                End If

                If sprTranDetail_Sheet1.Cells(i, 14).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of Transacting Party -- State must be provided."
                    dtError.Rows.Add(drNewRow)
                End If


                ' The PIN is optional. When present, only its trimmed length is tested: "110001"
                ' passes and "11001" is reported. Digits are not checked.
                If sprTranDetail_Sheet1.Cells(i, 16).Text.Trim <> "" And Not Len(sprTranDetail_Sheet1.Cells(i, 16).Text.Trim) = 6 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Invalid Address of Transacting Party -- PIN code must be of 6 digit"
                    dtError.Rows.Add(drNewRow)
                End If


                ' The mode in column 17, the code in column 19 and the branch name in column 20
                ' are required only for rows whose count is above 0.
                If dblValues > 0 And sprTranDetail_Sheet1.Cells(i, 17).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Mode of transaction must be provided."
                    dtError.Rows.Add(drNewRow)
                End If


                If dblValues > 0 And sprTranDetail_Sheet1.Cells(i, 19).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Transaction Code must be provided."
                    dtError.Rows.Add(drNewRow)
                End If


                If dblValues > 0 And sprTranDetail_Sheet1.Cells(i, 20).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Name of Filer's Office/Branch where transaction took place must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    If dblValues > 0 And Len(sprTranDetail_Sheet1.Cells(i, 20).Text.Trim) > 75 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Name of Filer's Office/Branch where transaction took place must be between length >0 and <=75."
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                ' The office address fields are trimmed, unlike the party address above. Their
                ' limits of 8, 3, 25 and 4 apply only to rows whose count is above 0.
                sFlat = sprTranDetail_Sheet1.Cells(i, 21).Text.Trim
                If Len(sFlat) > 8 And dblValues > 0 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Flat No./ House No./ Premises No. can not be more than 8 character."
                    dtError.Rows.Add(drNewRow)
                End If


                sFloor = sprTranDetail_Sheet1.Cells(i, 22).Text.Trim
                If Len(sFloor) > 3 And dblValues > 0 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Floor No can not be more than 3 character."
                    dtError.Rows.Add(drNewRow)
                End If


                sBuilding = sprTranDetail_Sheet1.Cells(i, 23).Text.Trim
                If Len(sBuilding) > 25 And dblValues > 0 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Building Name can not be more than 25 character."
                    dtError.Rows.Add(drNewRow)
                End If


                sBlock = sprTranDetail_Sheet1.Cells(i, 24).Text.Trim
                If Len(sBlock) > 4 And dblValues > 0 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Block/ Sector can not be more than 4 character."
                    dtError.Rows.Add(drNewRow)
                End If

                ' This uses the trimmed values saved just above, so a field holding only spaces
                ' counts as blank.
                If dblValues > 0 And sFlat = "" And sFloor = "" And sBuilding = "" And sBlock = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " At least one of the address must be provided Address of filer's Office / Branch where transaction took place -- Flat No. Or Floor No Or Building Name Or Block Sector ."
                    dtError.Rows.Add(drNewRow)
                End If


                sAddr = sprTranDetail_Sheet1.Cells(i, 25).Text.Trim
                If dblValues > 0 And sAddr = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Road/ Street/ Locality Colony must be provided"
                    dtError.Rows.Add(drNewRow)
                Else
                    If dblValues > 0 And Len(sAddr) > 60 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- Road/ Street/ Locality Colony can not be more than 60 Character"
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                sAddr = sprTranDetail_Sheet1.Cells(i, 26).Text.Trim
                If dblValues > 0 And sAddr = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- City must be provided"
                    dtError.Rows.Add(drNewRow)
                Else
                    If dblValues > 0 And Len(sAddr) > 25 Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- City can not be more than 25 Character"
                        dtError.Rows.Add(drNewRow)
                    End If
                End If


                ' strState comes from column 27 and is the state passed to the district lookup for
                ' the office address.
                strState = sprTranDetail_Sheet1.Cells(i, 27).Text.Trim.ToUpper

                sPinCode = Trim(sprTranDetail_Sheet1.Cells(i, 29).Text.Trim)

                If dblValues > 0 And sprTranDetail_Sheet1.Cells(i, 28).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- District must be provided."
                    dtError.Rows.Add(drNewRow)
                Else
                    If dblValues > 0 And DistrictNameToCode(Trim(sprTranDetail_Sheet1.Cells(i, 28).Text.Trim.ToUpper), strState) = "" Then
                        blnCheckForError = True
                        drNewRow = dtError.NewRow()
                        drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- District given is not valid for the State Selected."
                        dtError.Rows.Add(drNewRow)
                        lSrNo = lSrNo + 1
                    End If
                End If

                If dblValues > 0 And sprTranDetail_Sheet1.Cells(i, 27).Text.Trim = "" Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- State must be provided."
                    dtError.Rows.Add(drNewRow)
                End If


                ' sPinCode is read again from column 29. A non-blank value must be exactly 6
                ' characters after trimming, and only for rows whose count is above 0.
                sPinCode = sprTranDetail_Sheet1.Cells(i, 29).Text.Trim
                If dblValues > 0 And sPinCode <> "" And Len(sPinCode) <> 6 Then
                    blnCheckForError = True
                    drNewRow = dtError.NewRow()
                    drNewRow("ValidationError") = "Transaction Details Row No. :" & i + 1 & " Address of filer's Office / Branch where transaction took place -- PIN code is not valid."
                    dtError.Rows.Add(drNewRow)
                End If
            Next
        End If
        ' The flag decides the outcome. On failure the error tab is selected, the table is bound
        ' to the error sheet and a notice is shown. On success the tab is hidden and the sheet
        ' emptied, and the user is pointed to the e-AIR button.
        If blnCheckForError = True Then
            tab61A.SelectTab(TabPage3)
            sprError_Sheet1.DataSource = dtError
            MsgBox("Error Found during the Primary Validation of Software", MsgBoxStyle.Information)
        Else
            tab61A.TabPages.Remove(TabPage3)
            sprError_Sheet1.RowCount = 0
            MsgBox("Primary Validation of Software Completed Successfully. Click e-AIR button to generate AIR file.")
        End If


Exit_Sub:
        Exit Sub
' Resume Exit_Sub clears the pending error and leaves through Exit_Sub after the message, so the
' method returns normally to its caller.
Err_Handler:
        MsgBox("Error at frmForm61A-ValidateData :" & Err.Description)
        Resume Exit_Sub
    End Sub
End Class
