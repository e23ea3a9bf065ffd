' Turns rows of the sprTranDetail_Sheet1 grid into caret-separated "TD" lines written to the
' already-open file number 2, and records when the form's header fields are edited.
' DeleteAIRRecord, AddAIRRecord and AddNewRecord each walk the grid from a given row, build one
' line per row and write it with PrintLine. All three share the counters lnLineNumber and
' lnTransactionNo, which the caller must set before the first call and which carry over from one
' call to the next. DeleteAIRRecord reads the mirrored column block 30–59 and tags its lines "D";
' the two add routines read columns 0–29 and tag theirs "A". Inside each line,
' TransactionModeToCode, DistrictNameToCode and StateNameToCode are called to turn grid text into
' codes. The event handlers select a box's text when it takes focus and set blnForm61AChanged when
' a field changes.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports MySqlX.XDevAPI.Relational
Imports ObtaNex.TaxPro_TDS
Imports Microsoft.Office.Interop
Imports MySql.Data.MySqlClient

Partial Public Class frmForm61A
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes one "D" line for each row of the group that starts at lnRowNo, stopping before the
    ''' next row whose column 0 holds a positive number, so one call covers one group and its
    ''' continuation rows. Each field is read from the column 30 to the right of the one
    ''' AddAIRRecord uses for the same field; for example, the name that AddAIRRecord takes from
    ''' column 4 comes here from column 34.
    ''' </summary>
    Private Sub DeleteAIRRecord(ByVal lnRowNo As Long)
        ' Any runtime error, such as CDate on text that is not a date or PrintLine on a file
        ' number that is not open, jumps to Errhand, which shows a message and leaves; lines
        ' already written and counter increments are not undone.
        On Error GoTo Errhand
        Dim strstate As String

        Dim strLineData As String = ""
        ' The upper bound is evaluated once when the loop starts; if lnRowNo is already past the
        ' last non-empty row, the body never runs and nothing is written.
        For ctr As Long = lnRowNo To sprTranDetail_Sheet1.NonEmptyRowCount - 1
            strLineData = ""
            ' The starting row is written even when its own column 0 is positive; only a later
            ' positive row ends the group. Val turns blank or non-numeric text into 0, so such
            ' rows count as continuation rows.
            If ctr <> lnRowNo And Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) > 0 Then
                'We have reached next challan so we will come out of the current Challan
                Exit Sub
            End If


            strstate = ""


            ' The transaction number advances only on rows with a non-zero column 0, so
            ' continuation rows repeat the group's number. Example: with lnTransactionNo at 4 and
            ' rows whose column 0 reads 7, blank, blank, all three lines carry 5.
            If Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) <> 0 Then lnTransactionNo = lnTransactionNo + 1
            ' Each line starts with lnLineNumber, which rises by one after every write in all
            ' three routines, so numbering runs on from one call to the next.
            strLineData = strLineData & lnLineNumber & "^"
            strLineData = strLineData & "TD" & "^" & "1" & "^" & lnTransactionNo & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 0).Text & "^"
            strLineData = strLineData & "D" & "^"
            ' Delete lines carry column 32 here, in the field where AddAIRRecord writes the
            ' previous transaction number and AddNewRecord leaves the field empty.
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 32).Text & "^"

            ' Column 30 plays the part that column 0 plays in the add routines: when it is zero or
            ' blank, the date, the amount and the second state code are left empty.
            If Val(sprTranDetail_Sheet1.Cells(ctr, 30).Value) <> 0 Then
                ' The date is written as two-digit day, two-digit month and four-digit year with
                ' no separators. There is no IsDate check here, so text that CDate cannot read
                ' ends the whole call through Errhand.
                strLineData = strLineData & CDate(sprTranDetail_Sheet1.Cells(ctr, 33).Text).ToString("ddMMyyyy") & "^"

            Else
                strLineData = strLineData & "" & "^"

            End If

            ' Columns 34 and 35 are upper-cased before writing, and the upper-cased column 35 is
            ' also copied into strstate.
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 34).Text) & "^"
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 35).Text) & "^"
            strstate = UCase(sprTranDetail_Sheet1.Cells(ctr, 35).Text)

            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 36).Text & "^"
            ' Columns 36 to 42 are copied as they stand; column 37 fills the field that the add
            ' routines work out with the "NG" rule.
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 37).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 38).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 39).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 40).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 41).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 42).Text & "^"

            ' Strings.Left keeps at most the first 25 characters and passes shorter text through
            ' unchanged, so a 30-character value loses its last 5.
            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 43).Text, 25) & "^"

            Dim strState1 As String = sprTranDetail_Sheet1.Cells(ctr, 44).Text
            ' The district lookup gets the state text from column 44 along with the district text
            ' from column 45, and the next field converts that same state text.
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(ctr, 45).Text, strState1) + "^"
            strLineData = strLineData & StateNameToCode(strState1) & "^" ' State
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 46).Text & "^" ' Pincode

            strLineData = strLineData + TransactionModeToCode(sprTranDetail_Sheet1.Cells(ctr, 47).Text) + "^"
            If Val(sprTranDetail_Sheet1.Cells(ctr, 30).Value) <> 0 Then
                ' Val keeps only the leading numeric part of the amount cell, so blank text gives
                ' 0 and "1500abc" gives 1500.
                strLineData = strLineData & Val(sprTranDetail_Sheet1.Cells(ctr, 48).Value) & "^"
            Else
                strLineData = strLineData & "^"

            End If

            ' An empty column 49 writes an empty field; otherwise only its first three characters
            ' are kept.
            If sprTranDetail_Sheet1.Cells(ctr, 49).Text = "" Then
                strLineData = strLineData & "^"
            Else
                strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 49).Text, 3) & "^" ' Payee NRI Status
            End If
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 50).Text) & "^" ' Country Code
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 51).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 52).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 53).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 54).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 55).Text & "^"

            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 56).Text, 25) & "^"

            Dim strState2 As String = sprTranDetail_Sheet1.Cells(ctr, 57).Text
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(ctr, 58).Text, strState2) + "^"
            ' The second address's district code above is always written, but its state code is
            ' written only when column 30 is non-zero.
            If Val(sprTranDetail_Sheet1.Cells(ctr, 30).Value) <> 0 Then
                strLineData = strLineData & StateNameToCode(strState2) & "^"
            Else
                strLineData = strLineData & "^"

            End If

            ' After the pincode come three separators, which end the line with two empty trailing
            ' fields, the same ending as the "^^^" in the add routines.
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 59).Text & "^^" & "^" ' Pincode

            ' PrintLine writes the text and a line break to file number 2, which must already be
            ' open for output; lnLineNumber rises only after the write succeeds.
            PrintLine(2, strLineData)
            lnLineNumber = lnLineNumber + 1

        Next
ExitPoint:
        Exit Sub
' Resume ExitPoint clears the error before leaving, so the caller gets a normal return even when
' the group was cut short.
Errhand:
        MsgBox("Error at frmForm61A : DeleteAIRRecord " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPoint
    End Sub

    ''' <summary>
    ''' Writes "A" lines for the group that starts at lnRowNo, using columns 0–29, and stops before
    ''' the next row with a positive column 0. Unlike AddNewRecord, it puts the previous transaction
    ''' number in the field after the action code.
    ''' </summary>
    Private Sub AddAIRRecord(ByVal lnRowNo As Long)
        On Error GoTo Errhand
        Dim strState As String

        Dim strLineData As String = ""
        ' This loop works the same way as the one in DeleteAIRRecord: the bound is fixed when the
        ' loop starts, and the starting row is written whatever its column 0 holds.
        For ctr As Long = lnRowNo To sprTranDetail_Sheet1.NonEmptyRowCount - 1
            strLineData = ""
            If ctr <> lnRowNo And Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) > 0 Then
                'We have reached next challan so we will come out of the current Challan
                Exit Sub
            End If


            strState = ""

            If Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) <> 0 Then lnTransactionNo = lnTransactionNo + 1
            strLineData = strLineData & lnLineNumber & "^"
            strLineData = strLineData & "TD" & "^" & "1" & "^" & lnTransactionNo & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 0).Text & "^"
            strLineData = strLineData & "A" & "^"
            ' lnTransactionNo - 1 is the value the counter held before this group's first row
            ' raised it. Example: the counter is 8 before the call and the first row's column 0 is
            ' 3, so the line carries 9 and then 8; continuation rows repeat 9 and 8.
            strLineData = strLineData & lnTransactionNo - 1 & "^"
            ' The column 3 date is written only on rows with a non-zero column 0, and only when
            ' IsDate accepts the text; otherwise the field is left empty, so bad date text raises
            ' no error here.
            If Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) <> 0 Then
                If IsDate(sprTranDetail_Sheet1.Cells(ctr, 3).Text) Then
                    strLineData = strLineData & CDate(sprTranDetail_Sheet1.Cells(ctr, 3).Text).ToString("ddMMyyyy") & "^"

                Else
                    strLineData = strLineData & "^"

                End If

            Else
                strLineData = strLineData & "^"

            End If

            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 4).Text) & "^"
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 5).Text) & "^"
            ' strState holds the upper-cased column 5 text and is used only by the "NG" test
            ' below.
            strState = UCase(sprTranDetail_Sheet1.Cells(ctr, 5).Text)
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 6).Text & "^"

            ' When column 6 reads "NG", the next field becomes "Y" if strState is empty, equals
            ' "INVALIDPAN" or fails CheckPan, and is left empty if CheckPan accepts it. For any
            ' other column 6 value, column 7 is copied instead.
            If (strState = "" Or strState = "INVALIDPAN") And sprTranDetail_Sheet1.Cells(ctr, 6).Text = "NG" Then
                strLineData = strLineData & "Y" & "^"
            Else
                ' The empty and "INVALIDPAN" cases are settled above, so this CheckPan call only
                ' sees other text.
                If sprTranDetail_Sheet1.Cells(ctr, 6).Text = "NG" Then
                    If CheckPan(strState) = False Then
                        strLineData = strLineData & "Y" & "^"
                    Else
                        strLineData = strLineData & "^"

                    End If

                Else
                    strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 7).Text & "^"

                End If
            End If

            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 8).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 9).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 10).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 11).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 12).Text & "^"
            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 13).Text, 25) & "^"

            Dim strState1 As String = sprTranDetail_Sheet1.Cells(ctr, 14).Text
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(ctr, 15).Text, strState1) + "^"
            ' The state code is built straight from column 14, the same text that strState1 passes
            ' to the district lookup.
            strLineData = strLineData & StateNameToCode(sprTranDetail_Sheet1.Cells(ctr, 14).Text) & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 16).Text & "^"

            strLineData = strLineData + TransactionModeToCode(sprTranDetail_Sheet1.Cells(ctr, 17).Text) + "^"
            If Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) <> 0 Then
                strLineData = strLineData & Val(sprTranDetail_Sheet1.Cells(ctr, 18).Value) & "^"
            Else
                strLineData = strLineData & "^"

            End If

            If sprTranDetail_Sheet1.Cells(ctr, 19).Text = "" Then
                strLineData = strLineData & "^"
            Else
                strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 19).Text, 3) & "^" ' Payee NRI Status
            End If
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(ctr, 20).Text) & "^" ' Country Code
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 21).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 22).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 23).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 24).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 25).Text & "^"
            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(ctr, 26).Text, 25) & "^"

            Dim strState2 As String = sprTranDetail_Sheet1.Cells(ctr, 27).Text
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(ctr, 28).Text, strState2) + "^"
            If Val(sprTranDetail_Sheet1.Cells(ctr, 0).Value) <> 0 Then
                strLineData = strLineData & StateNameToCode(sprTranDetail_Sheet1.Cells(ctr, 27).Text) & "^"
            Else
                strLineData = strLineData & "^"

            End If

            ' Column 29 is the last data field, and the three separators after it add two empty
            ' trailing fields.
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(ctr, 29).Text & "^^^"


            PrintLine(2, strLineData)
            lnLineNumber = lnLineNumber + 1

        Next
ExitPoint:
        Exit Sub
' The message names this routine, and counters already advanced stay advanced for later calls.
Errhand:
        MsgBox("Error at frmForm61A : AddAIRRecord " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPoint
    End Sub

    ''' <summary>
    ''' Writes "A" lines from columns 0–29 the same way AddAIRRecord does, but it has no group
    ''' check, so one call writes every row from intRow to the last non-empty row. It leaves the
    ''' field after the action code empty.
    ''' </summary>
    Private Sub AddNewRecord(ByVal intRow As Long)

        On Error GoTo errhand
        Dim strState As String
        Dim strLineData As String
        strLineData = ""
        ' A positive column 0 does not stop this loop; it only raises lnTransactionNo. Example:
        ' rows whose column 0 reads 1, blank, 2 get transaction numbers n+1, n+1, n+2.
        For intctr As Long = intRow To sprTranDetail_Sheet1.NonEmptyRowCount - 1

            strLineData = ""
            strState = ""
            If Val(sprTranDetail_Sheet1.Cells(intctr, 0).Value) <> 0 Then lnTransactionNo = lnTransactionNo + 1
            strLineData = strLineData & lnLineNumber & "^"
            strLineData = strLineData & "TD" & "^" & "1" & "^" & lnTransactionNo & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 0).Text & "^"
            strLineData = strLineData & "A" & "^"

            ' This field is left empty, where AddAIRRecord writes lnTransactionNo - 1 and
            ' DeleteAIRRecord writes column 32.
            strLineData = strLineData & "^"
            If Val(sprTranDetail_Sheet1.Cells(intctr, 0).Value) <> 0 Then
                If IsDate(sprTranDetail_Sheet1.Cells(intctr, 3).Text) Then
                    strLineData = strLineData & CDate(sprTranDetail_Sheet1.Cells(intctr, 3).Text).ToString("ddMMyyyy") & "^"

                Else
                    strLineData = strLineData & "^"

                End If

            Else
                strLineData = strLineData & "^"

            End If
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(intctr, 4).Text) & "^"
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(intctr, 5).Text) & "^"
            strState = UCase(sprTranDetail_Sheet1.Cells(intctr, 5).Text)

            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 6).Text & "^"

            ' Uses the same "NG" rule as AddAIRRecord: "Y" for empty, "INVALIDPAN" or
            ' CheckPan-rejected text, and column 7 when column 6 is not "NG".
            If (strState = "" Or strState = "INVALIDPAN") And sprTranDetail_Sheet1.Cells(intctr, 6).Text = "NG" Then
                strLineData = strLineData & "Y" & "^"
            Else
                If sprTranDetail_Sheet1.Cells(intctr, 6).Text = "NG" Then
                    If CheckPan(strState) = False Then
                        strLineData = strLineData & "Y" & "^"
                    Else
                        ' This second CheckPan call repeats the first with the same argument, and
                        ' the empty field is appended only when it returns True.
                        If CheckPan(strState) = True Then
                            strLineData = strLineData & "^"
                        End If
                    End If
                Else
                    strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 7).Text & "^"
                End If
            End If

            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 8).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 9).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 10).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 11).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 12).Text & "^"
            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(intctr, 13).Text, 25) & "^"
            Dim strState1 As String = sprTranDetail_Sheet1.Cells(intctr, 14).Text
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(intctr, 15).Text, strState1) + "^"
            strLineData = strLineData & StateNameToCode(sprTranDetail_Sheet1.Cells(intctr, 14).Text) & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 16).Text & "^"
            strLineData = strLineData + TransactionModeToCode(sprTranDetail_Sheet1.Cells(intctr, 17).Text) + "^"
            If Val(sprTranDetail_Sheet1.Cells(intctr, 0).Value) <> 0 Then
                strLineData = strLineData & Val(sprTranDetail_Sheet1.Cells(intctr, 18).Value) & "^"
            Else
                strLineData = strLineData & "^"

            End If
            If sprTranDetail_Sheet1.Cells(intctr, 19).Text = "" Then
                strLineData = strLineData & "^"

            Else
                strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(intctr, 19).Text, 3) & "^" ' Payee NRI Status

            End If
            strLineData = strLineData & UCase(sprTranDetail_Sheet1.Cells(intctr, 20).Text) & "^" ' Country Code
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 21).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 22).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 23).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 24).Text & "^"
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 25).Text & "^"
            strLineData = strLineData & Strings.Left(sprTranDetail_Sheet1.Cells(intctr, 26).Text, 25) & "^"
            Dim strState2 As String = sprTranDetail_Sheet1.Cells(intctr, 27).Text
            strLineData = strLineData + DistrictNameToCode(sprTranDetail_Sheet1.Cells(intctr, 28).Text, strState2) + "^"
            If Val(sprTranDetail_Sheet1.Cells(intctr, 0).Value) <> 0 Then

                strLineData = strLineData & StateNameToCode(sprTranDetail_Sheet1.Cells(intctr, 27).Text) & "^"
            Else
                strLineData = strLineData & "^"

            End If
            strLineData = strLineData & sprTranDetail_Sheet1.Cells(intctr, 29).Text & "^^^"

            PrintLine(2, strLineData)
            lnLineNumber = lnLineNumber + 1
        Next

ExitPoint:
        Exit Sub
' VB labels ignore case, so this is the handler that On Error GoTo errhand points to.
Errhand:
        MsgBox("Error at frmForm61A : AddNewRecord " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPoint

    End Sub

    ''' <summary>
    ''' The function declares no return type, so its result is an Object. Text outside the five
    ''' listed labels matches no Case, and there is no Case Else, so the function returns Nothing.
    ''' </summary>
    Private Function TransactionModeToCode(ByVal strMode As String)
        ' Matching uses the whole cell text, so a value with leading or trailing spaces matches
        ' none of the cases.
        Select Case strMode
            Case "CASH"
                TransactionModeToCode = "C"
            Case "CHEQUE"
                TransactionModeToCode = "Q"
            Case "CREDIT CARD"
                TransactionModeToCode = "R"
            Case "DEMAND DRAFT"
                TransactionModeToCode = "D"
            Case "OTHERS"
                TransactionModeToCode = "O"
        End Select

    End Function

    ''' <summary>
    ''' Enter fires when the box becomes the active control, and SelectAll lets the next keystroke
    ''' replace the whole text. The other text boxes below follow the same pattern.
    ''' </summary>
    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    ''' <summary>
    ''' Any change, including text set by code while the form loads, sets blnForm61AChanged; none of
    ''' these handlers clears it. The other TextChanged and SelectedIndexChanged handlers below work
    ''' the same way.
    ''' </summary>
    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtPAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtPAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtTAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTAN.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtFlat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub

    Private Sub txtFlat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtFloor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFloor.Enter
        txtFloor.SelectAll()
    End Sub

    Private Sub txtFloor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFloor.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtBuilding_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuilding.Enter
        txtBuilding.SelectAll()
    End Sub

    Private Sub txtBuilding_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBuilding.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtSector_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSector.Enter
        txtSector.SelectAll()
    End Sub

    Private Sub txtSector_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSector.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtRoad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub

    Private Sub txtRoad_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtColony_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColony.Enter
        txtColony.SelectAll()
    End Sub

    Private Sub txtColony_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColony.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtCity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub

    Private Sub txtCity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.TextChanged
        blnForm61AChanged = True
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the selection, so filling the combo boxes in
    ''' code sets the flag too.
    ''' </summary>
    Private Sub cboDistrict_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDistrict.SelectedIndexChanged
        blnForm61AChanged = True
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        blnForm61AChanged = True
    End Sub

    ''' <summary>
    ''' This box selects its text on GotFocus, where the other boxes use Enter.
    ''' </summary>
    Private Sub txtAddressCIB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddressCIB.GotFocus
        txtAddressCIB.SelectAll()
    End Sub

    Private Sub txtAddressCIB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddressCIB.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub cboCITCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCITCode.SelectedIndexChanged
        blnForm61AChanged = True
    End Sub

    Private Sub cboMedium_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMedium.SelectedIndexChanged
        blnForm61AChanged = True
    End Sub

    Private Sub cboSupplementryFiled_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSupplementryFiled.SelectedIndexChanged
        blnForm61AChanged = True
    End Sub

    ''' <summary>
    ''' MaskInputRejected fires only when the mask rejects a keystroke; accepted edits to this
    ''' box set the flag through TextChanged below.
    ''' </summary>
    Private Sub mskCITLetterDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskCITLetterDate.MaskInputRejected
        blnForm61AChanged = True
    End Sub

    Private Sub mskCITLetterDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskCITLetterDate.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtCITLetterRefNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITLetterRefNumber.Enter
        txtCITLetterRefNumber.SelectAll()
    End Sub

    Private Sub txtCITLetterRefNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITLetterRefNumber.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtOriginalRRRNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOriginalRRRNumber.Enter
        txtOriginalRRRNumber.SelectAll()
    End Sub

    Private Sub txtOriginalRRRNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOriginalRRRNumber.TextChanged
        blnForm61AChanged = True
    End Sub

    ''' <summary>
    ''' As with the CIT letter date, a keystroke the mask rejects also sets the flag, even though
    ''' the text does not change.
    ''' </summary>
    Private Sub mskOriginalRRDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskOriginalRRDate.MaskInputRejected
        blnForm61AChanged = True
    End Sub

    Private Sub mskOriginalRRDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskOriginalRRDate.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtPreviousRRRNumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreviousRRRNumber.Enter
        txtPreviousRRRNumber.SelectAll()
    End Sub

    Private Sub txtPreviousRRRNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreviousRRRNumber.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub mskPreviousRRRDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskPreviousRRRDate.MaskInputRejected
        blnForm61AChanged = True
    End Sub

    Private Sub mskPreviousRRRDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPreviousRRRDate.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtPRName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRName.Enter
        txtPRName.SelectAll()
    End Sub

    Private Sub txtPRName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRName.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtPRFatherName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRFatherName.Enter
        txtPRFatherName.SelectAll()
    End Sub

    Private Sub txtPRFatherName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRFatherName.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtDesignation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub

    Private Sub txtDesignation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.TextChanged
        blnForm61AChanged = True
    End Sub

    Private Sub txtDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Enter
        txtDate.SelectAll()
    End Sub

    ''' <summary>
    ''' txtDate is a masked box: it selects its text on Enter, and both rejected keystrokes and text
    ''' changes set the flag.
    ''' </summary>
    Private Sub txtDate_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtDate.MaskInputRejected
        blnForm61AChanged = True
    End Sub

    Private Sub txtDate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.TextChanged
        blnForm61AChanged = True
    End Sub

End Class
