' Imports a tab-delimited transaction file into the per-financial-year transaction detail table
' for the current assessee and return type. The user picks a file and confirms, then the existing
' rows for that assessee and return type are deleted. Each data line is split into fields and
' mapped onto a new DataRow, with some values decoded, reformatted or truncated. Each row is saved
' to the database as soon as it is added. Any runtime error jumps to one handler, which shows the
' message, closes the file and restores the cursor.
Imports System.Data.OleDb
Imports System.IO
Imports ObtaNex.clsMain
Imports HtmlAgilityPack

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first two lines of the file are never imported. Revised returns also fill the Last*
    ''' columns from fields 30 to 59.
    ''' </summary>
    Private Sub ImportTabDelimitedFileOld()
        ' With On Error GoTo, any failure, including an index past the end of a short line,
        ' abandons the whole import. Rows already saved stay in the table.
        On Error GoTo ErrPart
        Dim mstrSQL As String, mlngLastCount As Long
        Me.Cursor = Cursors.WaitCursor
        Dim mstrFilePath As String
        Dim objMyStreamOpenDlg As New OpenFileDialog
        objMyStreamOpenDlg.Filter = "AIR Transaction Tab Delimited Files (*.txt)| *.txt"
        objMyStreamOpenDlg.FilterIndex = 1
        ' The dialog result is not checked. If the dialog is cancelled, FileName is empty and
        ' File.OpenText throws, which lands in ErrPart before anything is deleted.
        objMyStreamOpenDlg.ShowDialog()
        mstrFilePath = objMyStreamOpenDlg.FileName
        Dim objStream As StreamReader = File.OpenText(objMyStreamOpenDlg.FileName)

        ' The file is already open at this point, so the No branch closes it itself before
        ' leaving.
        If MsgBox("This will clear the Transaction Table and Fill from the File you are importing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro e-TDS") = MsgBoxResult.No Then
            objStream.Close()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' Any hyphen in the year label becomes an underscore, so a label "X-Y" gives the table
        ' AIR_Form_61A_Trans_Detail_X_Y.
        Dim mstrTableName As String = "AIR_Form_61A_Trans_Detail_" & lblFY.Text.Replace("-", "_")

        ' Both checks run before any SQL touches the table named above.
        CheckAIR_Form_61A_Trans_Detail_Table()
        DataGateway.CheckDatabaseConnection()

        Dim mstrInputLine As String
        ' Counts every line read, including the two skipped lines and blank lines. It drives SrNo,
        ' the status text and the save trigger.
        Dim mintCount As Long = 1

        Dim mstrArrayLine() As String
        ' Split replaces this array on each data line, so the usable field count is whatever each
        ' line actually holds.
        ReDim mstrArrayLine(100)
        Dim rsTemp As DataTable
        ' A DataTable with zero columns marks that the column list has not been fetched yet.
        rsTemp = New DataTable
        While Not objStream.EndOfStream

            mstrInputLine = objStream.ReadLine()

            ' The delete runs when the first line is read. An empty file therefore leaves the
            ' existing rows untouched.
            If mintCount = 1 Then
                ' AssesseeNo goes through Val so it is embedded as a number. Single quotes in the
                ' return type are doubled to keep the literal intact.
                mstrSQL = "Delete from " & mstrTableName & " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And ReturnType ='" & cboReturnType.Text.Replace("'", "''") & "'"
                Call Connect.RunSql(mstrSQL)
            End If

            If Not mstrInputLine = "" And mintCount >= 3 Then

                ' The column list is fetched only once, on the first line imported. Any return type other
                ' than Original gets the Last* columns, but only Revised fills them.
                If rsTemp.Columns.Count = 0 Then
                    Dim mstrSelectField As String = ""
                    If cboReturnType.Text = "Original" Then
                        mstrSelectField = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN," &
                                   "GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount," &
                                   "TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin"
                    Else
                        mstrSelectField = "ID,AssesseeNo,SrNo,ReturnType,JointTransPartyCount,RevisionMode,TransactionDetailRecordNo,DateOfTransaction,TPName,TPPAN," &
                            "GovtIndicator,Form61Indicator,TPFlatNo,TPFloorNo,TPBuildName,TPSector,TPRoad,TPCity,TPState,TPDistrict,TPPin,ModeOfTrans,TransAmount," &
                            "TransCode,OffName,OffFlatNo,OffFloorNo,OffBuildName,OffSectorNo,OffRoad,OffCity,OffState,OffDistrict,OffPin," &
                            "LastJointTransPartyCount,LastTransactionDetailRecordNo,LastDateOfTransaction,LastTPName,LastTPPAN," &
                            "LastGovtIndicator,LastForm61Indicator,LastTPFlatNo,LastTPFloorNo,LastTPBuildName,LastTPSector,LastTPRoad,LastTPCity,LastTPState,LastTPDistrict,LastTPPin,LastModeOfTrans,LastTransAmount," &
                            "LastTransCode,LastOffName,LastOffFlatNo,LastOffFloorNo,LastOffBuildName,LastOffSectorNo,LastOffRoad,LastOffCity,LastOffState,LastOffDistrict,LastOffPin"
                    End If

                    ' mstrSQL keeps this Select text afterwards and is handed to UpdateDataSet
                    ' with rsTemp on every save.
                    mstrSQL = "Select " & mstrSelectField & " From " & mstrTableName & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "'"
                    rsTemp = Connect.GetTable(mstrSQL)

                End If
                Dim TransRow As DataRow
                Dim MyInt As Long
                ' A line with fewer than 30 fields, or fewer than 60 on a Revised return, raises
                ' an index error and ends the import.
                mstrArrayLine = Split(mstrInputLine, vbTab)

                TransRow = rsTemp.NewRow
                lblStatus.Text = "Importing Transaction Rec. No." & (mintCount - 2).ToString
                ' DoEvents lets the status label repaint during a long import.
                Application.DoEvents()

                TransRow("AssesseeNo") = Val(lblAssesseeNo.Text)
                TransRow("ReturnType") = cboReturnType.Text
                ' SrNo is the file line number minus 2. The third line gives 1, and a blank line
                ' in between leaves a gap in the numbering.
                TransRow("SrNo") = mintCount - 2

                TransRow("JointTransPartyCount") = Val(mstrArrayLine(0).ToString.Trim)
                ' Only the first character counts, and it is compared case-sensitively. Lowercase
                ' "u" gives an empty mode.
                Select Case Microsoft.VisualBasic.Left(mstrArrayLine(1).ToString.Trim, 1)
                    Case "U" : TransRow("RevisionMode") = "Update"
                    Case "D" : TransRow("RevisionMode") = "Delete"
                    Case "A" : TransRow("RevisionMode") = "Add"
                    Case Else : TransRow("RevisionMode") = ""
                End Select
                TransRow("TransactionDetailRecordNo") = mstrArrayLine(2).ToString.Trim

                ' IsDate and CDate follow the current culture. A recognised date is rewritten as
                ' dd/MM/yyyy, and any other text is stored unchanged.
                If IsDate(mstrArrayLine(3).ToString.Trim) Then
                    TransRow("DateOfTransaction") = CDate(mstrArrayLine(3).ToString.Trim).ToString("dd/MM/yyyy")
                Else
                    TransRow("DateOfTransaction") = mstrArrayLine(3).ToString.Trim
                End If
                TransRow("TPName") = mstrArrayLine(4).ToString.Trim
                TransRow("TPPAN") = mstrArrayLine(5).ToString.Trim
                TransRow("GovtIndicator") = mstrArrayLine(6).ToString.Trim
                TransRow("Form61Indicator") = mstrArrayLine(7).ToString.Trim
                TransRow("TPFlatNo") = mstrArrayLine(8).ToString.Trim
                TransRow("TPFloorNo") = mstrArrayLine(9).ToString.Trim
                ' Building, road and city are cut to 25, 60 and 30 characters, then trimmed again
                ' in case the cut ends on a space.
                TransRow("TPBuildName") = Trim(Microsoft.VisualBasic.Left(mstrArrayLine(10).ToString.Trim, 25))
                TransRow("TPSector") = mstrArrayLine(11).ToString.Trim
                TransRow("TPRoad") = Trim(Microsoft.VisualBasic.Left(mstrArrayLine(12).ToString.Trim, 60))
                TransRow("TPCity") = Trim(Microsoft.VisualBasic.Left(mstrArrayLine(13).ToString.Trim, 30))
                TransRow("TPState") = UCase(mstrArrayLine(14).ToString.Trim)
                TransRow("TPDistrict") = UCase(mstrArrayLine(15).ToString.Trim)
                TransRow("TPPin") = mstrArrayLine(16).ToString.Trim

                ' The text is uppercased and only its first letter is matched. "q" gives CHEQUE,
                ' and "Demand draft" gives DEMAND DRAFT.
                Select Case Microsoft.VisualBasic.Left(UCase(mstrArrayLine(17).ToString.Trim), 1)
                    Case "C" : TransRow("ModeOfTrans") = "CASH"
                    Case "Q" : TransRow("ModeOfTrans") = "CHEQUE"
                    Case "R" : TransRow("ModeOfTrans") = "CREDIT CARD"
                    Case "D" : TransRow("ModeOfTrans") = "DEMAND DRAFT"
                    Case "O" : TransRow("ModeOfTrans") = "OTHERS"
                    Case Else : TransRow("ModeOfTrans") = ""
                End Select


                ' Val reads leading digits and stops at the first character it cannot use. "1,500"
                ' gives 1, and non-numeric text gives 0.
                TransRow("TransAmount") = Val(mstrArrayLine(18).ToString.Trim)
                ' The trimmed text must be exactly "00n" or "n". For example, "3" or "003" gives
                ' the 003 description, while "03" gives an empty code.
                Select Case mstrArrayLine(19).ToString.Trim
                    Case "001", "1" : TransRow("TransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
                    Case "002", "2" : TransRow("TransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
                    Case "003", "3" : TransRow("TransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"
                    Case "004", "4" : TransRow("TransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
                    Case "005", "5" : TransRow("TransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
                    Case "006", "6" : TransRow("TransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
                    Case "007", "7" : TransRow("TransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
                    Case "008", "8" : TransRow("TransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
                    Case Else : TransRow("TransCode") = ""
                End Select

                TransRow("OffName") = mstrArrayLine(20).ToString.Trim
                TransRow("OffFlatNo") = mstrArrayLine(21).ToString.Trim
                TransRow("OffFloorNo") = mstrArrayLine(22).ToString.Trim
                TransRow("OffBuildName") = mstrArrayLine(23).ToString.Trim
                TransRow("OffSectorNo") = mstrArrayLine(24).ToString.Trim
                TransRow("OffRoad") = mstrArrayLine(25).ToString.Trim
                TransRow("OffCity") = mstrArrayLine(26).ToString.Trim
                ' State and district are stored uppercase for both the party and the office
                ' address.
                TransRow("OffState") = mstrArrayLine(27).ToString.Trim().ToUpper()
                TransRow("OffDistrict") = mstrArrayLine(28).ToString.Trim.ToUpper()
                ' The column is selected as OffPin. DataRow name lookup falls back to a
                ' case-insensitive match, so OffPIN resolves to it.
                TransRow("OffPIN") = mstrArrayLine(29).ToString.Trim

                ' Previous values occupy fields 30 to 59 in the same order as the current ones,
                ' plus the revision mode at 31, which the table has no column for.
                If cboReturnType.Text = "Revised" Then

                    ' Field 31 holds the previous revision mode, which has no column, so reading
                    ' resumes at 32.
                    TransRow("LastJointTransPartyCount") = Val(mstrArrayLine(30).ToString.Trim)
                    TransRow("LastTransactionDetailRecordNo") = mstrArrayLine(32).ToString.Trim
                    If IsDate(mstrArrayLine(33).ToString.Trim) Then
                        TransRow("LastDateOfTransaction") = CDate(mstrArrayLine(33).ToString.Trim).ToString("dd/MM/yyyy")
                    Else
                        TransRow("LastDateOfTransaction") = mstrArrayLine(33).ToString.Trim
                    End If
                    TransRow("LastTPName") = mstrArrayLine(34).ToString.Trim
                    TransRow("LastTPPAN") = mstrArrayLine(35).ToString.Trim
                    TransRow("LastGovtIndicator") = mstrArrayLine(36).ToString.Trim
                    TransRow("LastForm61Indicator") = mstrArrayLine(37).ToString.Trim
                    TransRow("LastTPFlatNo") = mstrArrayLine(38).ToString.Trim
                    TransRow("LastTPFloorNo") = mstrArrayLine(39).ToString.Trim
                    TransRow("LastTPBuildName") = mstrArrayLine(40).ToString.Trim
                    TransRow("LastTPSector") = mstrArrayLine(41).ToString.Trim
                    TransRow("LastTPRoad") = mstrArrayLine(42).ToString.Trim
                    TransRow("LastTPCity") = mstrArrayLine(43).ToString.Trim
                    TransRow("LastTPState") = mstrArrayLine(44).ToString.Trim().ToUpper()
                    TransRow("LastTPDistrict") = mstrArrayLine(45).ToString.Trim.ToUpper()
                    TransRow("LastTPPin") = mstrArrayLine(46).ToString.Trim

                    ' Decoded the same way as the current mode at field 17.
                    Select Case Microsoft.VisualBasic.Left(UCase(mstrArrayLine(47).ToString.Trim), 1)
                        Case "C" : TransRow("LastModeOfTrans") = "CASH"
                        Case "Q" : TransRow("LastModeOfTrans") = "CHEQUE"
                        Case "R" : TransRow("LastModeOfTrans") = "CREDIT CARD"
                        Case "D" : TransRow("LastModeOfTrans") = "DEMAND DRAFT"
                        Case "O" : TransRow("LastModeOfTrans") = "OTHERS"
                        Case Else : TransRow("LastModeOfTrans") = ""
                    End Select
                    ' Same Val behaviour as TransAmount: non-numeric text becomes 0.
                    TransRow("LastTransAmount") = Val(mstrArrayLine(48).ToString.Trim)
                    ' Same exact-text mapping as the current TransCode at field 19.
                    Select Case mstrArrayLine(49).ToString.Trim
                        Case "001", "1" : TransRow("LastTransCode") = "001-Cash deposits aggregating to ten lakh rupees or more in a year in any saving account of a person maintained in a banking company."
                        Case "002", "2" : TransRow("LastTransCode") = "002-Payment made by any person against bills raised in respect of a credit card aggregating to two lakh rupees or more in a year."
                        Case "003", "3" : TransRow("LastTransCode") = "003-Receipt from any person of an amount of two lakh rupees or more for purchase of units of a Mutual Fund"
                        Case "004", "4" : TransRow("LastTransCode") = "004-Receipt from any person of an amount of five lakh rupees or more for acquiring bonds or debentures issued by a company or institution."
                        Case "005", "5" : TransRow("LastTransCode") = "005-Receipt from any person of an amount of one lakh rupees or more for acquiring shares issued by a company."
                        Case "006", "6" : TransRow("LastTransCode") = "006-Purchase by any person of immovable property valued at thirty lakh rupees or more."
                        Case "007", "7" : TransRow("LastTransCode") = "007-Sale by any person of immovable property valued at thirty lakh rupees or more."
                        Case "008", "8" : TransRow("LastTransCode") = "008-Receipt from any person of an amount of five lakh rupees or more in a year for investment in bonds issued by reserve Bank of India."
                        Case Else : TransRow("LastTransCode") = ""
                    End Select
                    TransRow("LastOffName") = mstrArrayLine(50).ToString.Trim
                    TransRow("LastOffFlatNo") = mstrArrayLine(51).ToString.Trim
                    TransRow("LastOffFloorNo") = mstrArrayLine(52).ToString.Trim
                    TransRow("LastOffBuildName") = mstrArrayLine(53).ToString.Trim
                    TransRow("LastOffSectorNo") = mstrArrayLine(54).ToString.Trim
                    TransRow("LastOffRoad") = mstrArrayLine(55).ToString.Trim
                    TransRow("LastOffCity") = mstrArrayLine(56).ToString.Trim
                    TransRow("LastOffState") = mstrArrayLine(57).ToString.Trim.Trim().ToUpper()
                    TransRow("LastOffDistrict") = mstrArrayLine(58).ToString.Trim.ToUpper()
                    TransRow("LastOffPin") = mstrArrayLine(59).ToString.Trim
                End If


                ' The row is added before the save check so the update below includes it.
                rsTemp.Rows.Add(TransRow)
                ' For a whole count n this gives n - 1, for example 3 becomes 2.999 and then 2.
                ' Since mintCount rises every line, MyInt always differs from mlngLastCount, so
                ' the save runs after every imported row.
                MyInt = Int(mintCount - 0.001)
                If MyInt > 0 And MyInt <> mlngLastCount Then
                    Call Connect.UpdateDataSet(mstrSQL, rsTemp)
                    ' AcceptChanges marks the saved rows unchanged, so the next UpdateDataSet
                    ' sends only the newly added row.
                    rsTemp.AcceptChanges()
                    mlngLastCount = MyInt
                End If
            End If
            ' Incremented for every line, whether it was imported or skipped.
            mintCount = mintCount + 1
        End While

        ' Final save after the loop, using the same mstrSQL and rsTemp as the per-row saves.
        Call Connect.UpdateDataSet(mstrSQL, rsTemp)

        ' Runs only when the loop finishes without error. The success message is set afterwards.
        Call LoadTransDetails()

        lblStatus.Text = "AIR Transaction Tab Delimited File Imported Successfully"

ExitPart:
        ' objStream is Nothing when the failure came from File.OpenText, hence the check.
        If objStream IsNot Nothing Then objStream.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
ErrPart:
        ' Reports the routine name and the error text, then Resume ExitPart clears the error and
        ' runs the same cleanup as a normal exit.
        MsgBox("frmForm61A - ImportTabDelimitedFileOld" & vbCrLf & Err.Description, vbInformation)
        Resume ExitPart
    End Sub
End Class
