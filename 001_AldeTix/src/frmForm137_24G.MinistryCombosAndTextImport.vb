' Counts the distinct DDO TANs stored for the current assessee, FY and month, keeps the category,
' ministry, sub-ministry and deductor-state combos consistent with each other, and loads a
' caret-delimited FVU text file into the form. The import reads the file line by line and
' dispatches on the record type in field 1. FH records are checked and passed to ReadFileHeader. A
' BH record empties the DDO grid and fills the header controls through ReadBatchHeader. Each TD
' record becomes the next DDO row. For revised returns, the imported rows are then locked and the
' counts and totals are recalculated.
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient


Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a count over a subquery of distinct TANOFDDO values, reads the single result row, and
    ''' writes it to txtCountOfDDO. Placeholder TAN values such as 'TANINVALID' are excluded, so
    ''' they never add to the count.
    ''' </summary>
    Private Sub CountDistinctDDO()
        On Error GoTo ErrHandler
        Dim strQuery As String
        Dim DDOCount As Double = 0
        Dim dr As SqlDataReader
        Dim drmy As MySqlDataReader
        strQuery = ""
        ' Apostrophes in FY and month are doubled so they stay inside the SQL literal. The
        ' assessee number goes through Val, so "12ab" becomes 12 and non-numeric text becomes 0.
        If cboReturnType.Text = "Original" Then
            strQuery = "Select Count(*) as DDOCount From " & _
                       "(Select Distinct TANOFDDO  " & _
                       "From TDS_Form137_24GDetails Where " & _
                       "AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                       " and FY='" & Replace(lblFY.Text, "'", "''") & "' and MonthName='" & Replace(cboMonth.Text, "'", "''") & "' And TANOFDDO Not IN ('TANINVALID','TANNOTAVBL','TANNOTABVL','TANAPPLIED')) A"
        ElseIf cboReturnType.Text = "Revised" Then
            ' For revised returns, only rows whose RevisionMode is Add, Update or Delete are
            ' counted.
            strQuery = "Select Count(*) as DDOCount From " & _
                       "(Select Distinct TANOFDDO " & _
                       " From TDS_Form137_24GRevised Where " & _
                       "AssesseeNo=" & Val(lblAssesseeNo.Text) & _
                       " And FY='" & Replace(lblFY.Text, "'", "''") & "' and MonthName='" & Replace(cboMonth.Text, "'", "''") & "' And RevisionMode IN ('Add','Update','Delete' ) And TANOFDDO Not IN ('TANINVALID','TANNOTAVBL','TANNOTABVL','TANAPPLIED') ) A"
        End If
        ' blnIsMySql picks the backend; both branches run the same query and summing logic.
        If blnIsMySql = False Then
            dr = Connect.GetReader(strQuery)
            While dr.Read
                ' Count(*) yields one row, so the loop just copies it; a DBNull count is read as
                ' 0.
                DDOCount = DDOCount + Val(IIf(IsDBNull(dr.Item("DDOCount")), 0, dr.Item("DDOCount")).ToString)
            End While
            txtCountOfDDO.Text = DDOCount
            dr.Close()
        Else
            drmy = Connect.GetReaderMysql(strQuery)
            While drmy.Read
                DDOCount = DDOCount + Val(IIf(IsDBNull(drmy.Item("DDOCount")), 0, drmy.Item("DDOCount")).ToString)
            End While
            txtCountOfDDO.Text = DDOCount
            drmy.Close()
        End If

ExitHere:
        Exit Sub
' On any error the message is shown and txtCountOfDDO keeps its previous value.
ErrHandler:
        MsgBox("Error at frmForm137_24G : CountDistinctDDO " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHere
    End Sub
    ''' <summary>
    ''' Sets Locked on a fixed set of 16 columns of one revised-grid row; columns outside that set
    ''' (0, 1, 2, 5, 7, 9, 20, 22, 23) are left unchanged. The import calls this with True for every
    ''' non-empty row.
    ''' </summary>
    Private Sub LockColumnForUpdationMode(ByVal lnRow As Long, ByVal blnFlag As Boolean)
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 3).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 4).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 6).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 8).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 10).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 11).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 12).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 13).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 14).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 15).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 16).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 17).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 18).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 19).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 21).Locked = blnFlag
        sprDDODetailsRevised_Sheet1.Cells(lnRow, 24).Locked = blnFlag

    End Sub

    Private Sub cboCategory_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCategory.KeyDown
        ' Delete clears the selection, which raises SelectedIndexChanged and re-runs the enabling
        ' rules.
        If e.KeyCode = Keys.Delete Then
            cboCategory.SelectedIndex = -1
        End If
    End Sub
    ''' <summary>
    ''' The sheet grows by one row only. With RowCount 5, row 5 grows it to 6, so callers must write
    ''' rows in order.
    ''' </summary>
    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strText As String)
        ' if error row is more than max row then add the row
        If IntRowNum >= sprValidation_Sheet1.RowCount Then
            sprValidation_Sheet1.RowCount += 1
        End If
        sprValidation_Sheet1.Cells(IntRowNum, 0).Text = strText
    End Sub

    ''' <summary>
    ''' Index 0 enables the ministry chain and clears the deductor state; index 1 does the reverse.
    ''' Any other index changes nothing.
    ''' </summary>
    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        If cboCategory.SelectedIndex = 0 Then 'MINISTRY
            cboMinistry.Enabled = True
            cboDeductorState.SelectedIndex = -1
            cboDeductorState.Enabled = False
            If cboMinistry.SelectedIndex = 0 Then
                cboSubMinistry.Enabled = True
            Else
                cboSubMinistry.Enabled = False
                cboSubMinistry.SelectedIndex = -1
            End If
            ' The last sub-ministry item acts as the "other" entry. If the list is empty and
            ' nothing is selected, -1 equals Count-1, so the text box is enabled.
            If cboSubMinistry.SelectedIndex = cboSubMinistry.Items.Count - 1 Then
                txtSubMinistryNameOther.Enabled = True
            Else
                txtSubMinistryNameOther.Enabled = False
            End If
        ElseIf cboCategory.SelectedIndex = 1 Then 'State
            cboDeductorState.Enabled = True
            cboMinistry.Enabled = False
            cboMinistry.SelectedIndex = -1
            cboSubMinistry.Enabled = False
            cboSubMinistry.SelectedIndex = -1
            txtSubMinistryNameOther.Enabled = False
            txtSubMinistryNameOther.Text = ""
        End If
    End Sub

    Private Sub cboMinistry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMinistry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboMinistry.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Repeats the ministry part of the category rule: only ministry index 0 allows a sub-ministry
    ''' choice.
    ''' </summary>
    Private Sub cboMinistry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMinistry.SelectedIndexChanged
        If cboMinistry.SelectedIndex = 0 Then
            cboSubMinistry.Enabled = True
        Else
            cboSubMinistry.Enabled = False
            cboSubMinistry.SelectedIndex = -1

        End If
    End Sub

    Private Sub cboSubMinistry_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubMinistry.KeyDown
        If e.KeyCode = Keys.Delete Then
            cboSubMinistry.SelectedIndex = -1
        End If
    End Sub
    Private Sub cboSubMinistry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubMinistry.SelectedIndexChanged
        If cboSubMinistry.SelectedIndex = cboSubMinistry.Items.Count - 1 Then
            txtSubMinistryNameOther.Enabled = True
        Else
            txtSubMinistryNameOther.Enabled = False
        End If

    End Sub

    Private Sub btnImportTextFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTextFile.Click
        On Error GoTo NoErrHandler
        ' An expired demo licence blocks the import before any state changes.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Softworks, Sampletown. 000-0000000, 0000000000", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Set before the confirmation prompt.
        blnImportFile = True
        If MsgBox("This will clear the form and fill the form from fvu file, Please select correct fvu file for selected Assessee" & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "TaxPro Forms") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim strFVUFilePath As String
        Dim opFVU As New OpenFileDialog
        opFVU.Filter = "FVU Or Text Files (*.fvu)|*.fvu| (*.txt) | *.txt"
        opFVU.FilterIndex = 1
        If opFVU.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        strFVUFilePath = opFVU.FileName


        Dim objReader As StreamReader
        ' The reader is opened only after a file is chosen, so it is Nothing if an error happens
        ' earlier.
        objReader = System.IO.File.OpenText(opFVU.FileName)


        Dim strFVURow As String
        ' Each Split replaces this array, so the declared size does not limit the number of
        ' fields.
        Dim FVUFields(100) As String

        lnDDORecordNo = -1
        Do While objReader.EndOfStream <> True
            ' Keeps the UI responsive while long files load.
            Application.DoEvents()

            strFVURow = objReader.ReadLine()
            ' Field 1 holds the record type. A blank line or a line without "^" splits into one
            ' element, so FVUFields(1) raises an error and the import stops in the handler.
            FVUFields = Split(strFVURow, "^")
            Select Case FVUFields(1)
                Case "FH" 'File Header
                    ' Only Form 137 files (field 2 "F137") with an original-return flag (field 4
                    ' "O") are accepted.
                    If FVUFields(2) <> "F137" Then
                        MsgBox("Not FORM 137 File. Could not load.", MsgBoxStyle.Information)
                        blnImportFile = False
                        objReader.Close()
                        Exit Sub
                    End If
                    If FVUFields(4) <> "O" Then
                        MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information)
                        blnImportFile = False
                        objReader.Close()
                        Exit Sub
                    End If

                    ReadFileHeader(FVUFields)
                Case "BH" 'Batch Header
                    ' The FY strings are compared as text. "2012-2013" sorts before "2013-2014"
                    ' and is rejected. A field 19 starting "2014" gives "2014-2015" and is
                    ' accepted.
                    If Val(Strings.Left(FVUFields(19), 4)) & "-" & (Val(Strings.Left(FVUFields(19), 4)) + 1) < "2013-2014" Then
                        MsgBox("File you are  importing  is of F.Y. " & Val(Strings.Left(FVUFields(19), 4)) & "-" & (Val(Strings.Left(FVUFields(19), 4)) + 1) & ". This FY not supported in this version. Use Old  Version of TaxPro e-TDS for the same.", MsgBoxStyle.Information)
                        objReader.Close()
                        Exit Sub
                    End If
                    ' Resetting RowCount to 0 before setting 15 discards any rows already in the
                    ' grid.
                    If cboReturnType.Text = "Original" Then
                        sprDDODetails_Sheet1.RowCount = 0
                        sprDDODetails_Sheet1.RowCount = 15
                    ElseIf cboReturnType.Text = "Revised" Then
                        sprDDODetailsRevised_Sheet1.RowCount = 0
                        sprDDODetailsRevised_Sheet1.RowCount = 15
                    End If
                    ReadBatchHeader(FVUFields)
                Case "TD"
                    ' The counter starts at -1, so the first TD record gets 0.
                    lnDDORecordNo = lnDDORecordNo + 1
                    If cboReturnType.Text = "Original" Then
                        ReadDDODetails(FVUFields)
                    ElseIf cboReturnType.Text = "Revised" Then
                        ReadDDODetailsRevised(FVUFields)
                    End If
            End Select
        Loop
        ' For revised returns, every imported row is locked, then the add/update/delete counts and
        ' the total TDS are recalculated. CountDistinctDDO queries the database tables, not the
        ' grid.
        If cboReturnType.Text = "Revised" Then
            For intI As Long = 0 To sprDDODetailsRevised_Sheet1.NonEmptyRowCount - 1
                LockColumnForUpdationMode(intI, True)
            Next
            CalculateAddUpdateDeleteDDORevised()
            CountDistinctDDO()
            CalculateTotalTDS()

            sprDDODetailsRevised.Enabled = True
        End If

' The normal path falls through to this label, so success and error both clear the flag and close
' the reader.
ErrorHandler:
        blnImportFile = False
        If objReader IsNot Nothing Then objReader.Close()
        Exit Sub
NoErrHandler:
        MsgBox("frmForm137_24G - btnImportTextFile" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ErrorHandler
    End Sub

    Private Sub ReadFileHeader(ByVal FVUFields() As String)
        ' Resume Next makes a missing field 6 a silent no-op. ReadBatchHeader later overwrites
        ' txtAIN with field 4.
        On Error Resume Next
        txtAIN.Text = FVUFields(6)

    End Sub
    Private Sub ReadBatchHeader(ByVal FVUFields() As String)
        ' Maps fixed field positions to controls. An error stops the remaining assignments, but
        ' those already made stay.
        On Error GoTo NoErrHandler
        txtAIN.Text = FVUFields(4)
        chkReturnFiledEarlier0.Checked = False
        chkReturnFiledEarlier1.Checked = True 'Not implemented. hard code true.
        txtAccountantName.Text = FVUFields(6).ToString.Trim
        txtAddress1.Text = FVUFields(7).ToString.Trim
        txtAddress2.Text = FVUFields(8).ToString.Trim
        txtAddress3.Text = FVUFields(9).ToString.Trim
        txtAddress4.Text = FVUFields(10).ToString.Trim
        txtCity.Text = FVUFields(11).ToString.Trim
        cboState.Text = DecodeState(FVUFields(12))
        txtPIN.Text = FVUFields(13)
        txtAOSTD.Text = FVUFields(14)
        txtAOPhone.Text = FVUFields(15)
        txtEmail.Text = FVUFields(16)
        txtPRName.Text = FVUFields(17)
        ' Field 17 fills both name boxes. txtPRName is overwritten later by field 77.
        txtVerName.Text = FVUFields(17)
        txtPRDesignation.Text = FVUFields(18)
        ' The FY comes from the first four characters of field 19, e.g. "201415" gives
        ' "2014-2015".
        lblFY.Text = Val(Strings.Left(FVUFields(19), 4)) & "-" & (Val(Strings.Left(FVUFields(19), 4)) + 1)
        ' "A" selects category index 0 and "S" index 1; each setting fires the category handler.
        ' Other codes leave the category unchanged.
        If FVUFields(21) = "A" Then
            cboCategory.SelectedIndex = 0
            If cboReturnType.Text = "Revised" Then cboLastCategory.SelectedIndex = 0
        ElseIf FVUFields(21) = "S" Then
            cboCategory.SelectedIndex = 1
            If cboReturnType.Text = "Revised" Then cboLastCategory.SelectedIndex = 1
        End If
        If cboReturnType.Text = "Original" Then
            txtNoOfItem5.Text = FVUFields(27)
            txtTotalTDSReported.Text = FVUFields(28)
        End If
        ' The month is changed only when the code decodes to a non-empty name.
        If DecodeMonthCode(FVUFields(33)) <> "" Then
            cboMonth.Text = DecodeMonthCode(FVUFields(33))
        End If

        txtPRAddress1.Text = FVUFields(34)
        txtPRAddress2.Text = FVUFields(35)
        txtPRAddress3.Text = FVUFields(36)
        txtPRAddress4.Text = FVUFields(37)
        txtPRCity.Text = FVUFields(38)
        ' The responsible person's city doubles as the verification place.
        txtPlace.Text = FVUFields(38)
        cboPRState.Text = DecodeState(FVUFields(39))
        txtPRPin.Text = FVUFields(40)
        txtPRSTD.Text = FVUFields(41)
        txtPRPhone.Text = FVUFields(42)
        txtPREmail.Text = FVUFields(43)
        txtPRMobileNo.Text = FVUFields(44)
        CboAOCountry.Text = DecodeCountryCode(FVUFields(45))
        cboDeductorState.Text = DecodeState(FVUFields(46))


        ' The ministry code is 1-based: "03" selects index 2. An empty field gives Val 0 and index
        ' -1, which clears the selection. Setting the index fires the ministry handler, which
        ' enables the sub-ministry combo only for index 0.
        cboMinistry.SelectedIndex = Val(FVUFields(47)) - 1
        ' An undecodable sub-ministry code clears the selection instead of leaving a stale one.
        If DecodeSubministryCode(FVUFields(48)) = "" Then
            cboSubMinistry.SelectedIndex = -1
        Else
            cboSubMinistry.Text = DecodeSubministryCode(FVUFields(48))
        End If

        ' Fields 62 to 67 carry the PAO registration number, the DDO count, the total TDS remitted
        ' and the added/updated/deleted counts.
        txtPAORegistrationNo.Text = FVUFields(62)
        txtCountOfDDO.Text = FVUFields(63)
        txtTotalTDSRemitted.Text = FVUFields(64)
        txtDDOAdded.Text = FVUFields(65)
        txtDDOUpdated.Text = FVUFields(66)
        txtDDODeleted.Text = FVUFields(67)
        msktxtAOTAN.Text = FVUFields(71)
        msktxtSplTAN.Text = FVUFields(72)
        txtAGCode.Text = FVUFields(73)
        txtPRFName.Text = FVUFields(75)
        txtPRMName.Text = FVUFields(76)
        ' Overrides the field 17 value set earlier, so field 77 wins.
        txtPRName.Text = FVUFields(77)
        CboPRCountry.Text = DecodeCountryCode(FVUFields(78))
ExitHere:
        Exit Sub
' Reports the error and exits; the import loop then continues with the next line.
NoErrHandler:
        MsgBox("Error at frmForm137_24G - ReadBatchHeader" & vbCrLf & Err.Description)
        Resume ExitHere
    End Sub
End Class
