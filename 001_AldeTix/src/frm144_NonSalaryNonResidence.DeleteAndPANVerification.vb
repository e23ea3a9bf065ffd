' Handles part of a TDS form for non-resident deductees: placing the deductor panel, choosing and
' opening the output text file, opening the generated Form 27A PDF, deleting transactions and
' challans, and checking PANs in bulk. OpenSaveDialog stores the output folder in str27APath, and
' btnF10_Click looks for the PDF there, so the save step has to run first. The delete handlers
' read the ID from column 0 and the challan from column 19 of the transaction grid. They work only
' on rows the grid's row filter lets through, run SQL through CheckDatabaseConnection then RunSql,
' and reload the grid. Table names get square brackets for SQL Server and backticks for MySQL,
' depending on blnIsMySql. PAN checking writes a list into a temp folder for this computer, calls
' ProcessPANNew, then reads the ValidPAN.txt and InValidPAN.txt files it finds there.
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports Microsoft.Win32
Imports System.EventArgs
Imports System.Windows.Forms.SendKeys
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.ServiceModel

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the position and size of the deductor group box before making it visible, so it appears
    ''' already in place above the other controls.
    ''' </summary>
    Private Sub ShowDeductorInfo()
        grpDeductorInfo.BringToFront()
        grpDeductorInfo.Left = 3
        grpDeductorInfo.Top = 75
        grpDeductorInfo.Width = 1010
        grpDeductorInfo.Height = 624
        grpDeductorInfo.Visible = True

    End Sub
    ''' <summary>
    ''' Suggests a file name, asks the user where to save, stores the folders taken from the chosen
    ''' path in form fields, and opens file number 2 for output. It returns False if the user
    ''' cancels or an error occurs before the delete step. File number 2 stays open after the method
    ''' returns, so later writes use that number and it has to be closed elsewhere.
    ''' </summary>
    Public Function OpenSaveDialog(ByVal strName As String, ByVal strFormNo As String, Optional ByVal strTAN As String = "") As Boolean
        Dim strShortName As String = ""
        Dim strs As Object
        Dim str As Object
        Dim strInFilePath As String = ""
        Dim strFileName As String = ""
        Dim strSaveFilePath As String = ""




        ' With no TAN, the prefix is the upper-cased first letter of each space-separated word of
        ' strName, so "ace tax services" gives "ATS"; an empty word from a double space adds
        ' nothing. With a TAN, the prefix is three characters from position 3, so "ABCD12345E"
        ' gives "CD1".
        If frmAssesseeIndex.txtTAN.Text = "" Then
            strShortName = ""
            strs = Split(strName, " ")
            For Each str In strs
                strShortName = strShortName & UCase(Strings.Left(str, 1))
            Next
        Else
            strShortName = UCase(Mid(frmAssesseeIndex.txtTAN.Text, 3, 3))
        End If


        ' From here on an error makes the method return False; only a failing DeleteFile is
        ' skipped.
        On Error GoTo L1
        Dim diaSave As SaveFileDialog

        diaSave = New SaveFileDialog

        diaSave.Filter = "Text Files (*.txt)|*.txt"
        diaSave.FilterIndex = 1

        ' Only the first three prefix characters are used before the form number, so "ATS" and
        ' "27Q" suggest "ATS27Q".
        diaSave.FileName = Strings.Left(strShortName, 3) & strFormNo                      'This will give name to the file.

        If diaSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return False
        Else
            strSaveFilePath = diaSave.FileName

            ' If the dialog returns the bare suggested name with no folder, the file goes to the
            ' root of drive C and ".txt" is added.
            If Strings.Left(strShortName, 3) & strFormNo = strSaveFilePath Then
                strSaveFilePath = "C:\" & Strings.Left(strShortName, 3) & strFormNo & ".txt"

            End If


            strInFilePath = strSaveFilePath
            ' The error HTML file name uses the same three-character prefix and form number,
            ' followed by "err.html".
            strErrorHTMLFileName = Strings.Left(strShortName, 3) & strFormNo & "err.html"
            Me.strInFilePath = strInFilePath                         'Input File Path.
            ' strFileName is never assigned here, so subtracting its length removes nothing:
            ' strErrorDirPath and strOutFilePath hold the whole file path. strOutDirPath removes
            ' the file name through Path.GetFileName, so "D:\TDS\ATS27Q.txt" gives "D:\TDS\".
            strErrorDirPath = Mid(strInFilePath, 1, Len(strInFilePath) - Len(strFileName))


            'Sets Output file path
            strOutFilePath = Mid(strInFilePath, 1, Len(strInFilePath) - Len(strFileName))

            'This will directory name where Output text file and error html name will be same.
            strOutDirPath = Mid(strInFilePath, 1, Len(strInFilePath) - Len(Path.GetFileName(strInFilePath)))

            ' btnF10_Click looks for the Form 27A PDF in this folder, and the challan PDF copy
            ' path is set to the same folder.
            Me.str27APath = strOutDirPath

            'Set path for saving Challan PDF File

            strCopyChallanPath = strOutDirPath

            ' Output mode creates the file or empties an existing one; if opening fails, control
            ' jumps to L1 and the method returns False.
            FileOpen(2, strSaveFilePath, OpenMode.Output)

            On Error Resume Next
            My.Computer.FileSystem.DeleteFile(strOutDirPath & "e-mudhra.cer")

            OpenSaveDialog = True
' Both the normal path and the error path leave through this Return. The handler at L1 sets False
' and resumes here, which also clears the pending error.
L0:
            Return OpenSaveDialog
L1:
            OpenSaveDialog = False
            Resume L0

        End If

        Return OpenSaveDialog

    End Function

    ''' <summary>
    ''' Builds the expected PDF name from the TAN, "_144_", the quarter, and the first four plus
    ''' last two characters of the financial-year label, then opens the file if it exists.
    ''' </summary>
    Private Sub btnF10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF10.Click




        Dim str27APDFFileName As String

        str27APDFFileName = frmAssesseeIndex.txtTAN.Text & "_144_" & cboQuarter.Text & "_" & Strings.Left(lblFY.Text, 4) & Strings.Right(lblFY.Text, 2) & ".pdf"


        ' Dir with the Directory attribute still matches ordinary files, so a present PDF passes
        ' the test, and explorer opens it. If str27APath was never set, the name is looked up
        ' relative to the current directory.
        If Dir(str27APath & str27APDFFileName, FileAttribute.Directory) <> "" Then
            Shell("explorer """ & str27APath & str27APDFFileName & """", AppWinStyle.MaximizedFocus)
        Else
            MsgBox("Form 27A PDF file not present at " & str27APath & vbCrLf & "First generate the e-TDS FVU File then click this button", MsgBoxStyle.Information)

        End If

    End Sub


    ''' <summary>
    ''' Deletes each selected, qualifying row with its own DELETE statement, one row at a time.
    ''' </summary>
    Private Sub DeleteTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTransactionToolStripMenuItem.Click
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim R As Integer
            Dim lngChallanNo As Long = 0
            Dim lngMasterID As Long = 0

            Dim hdrowHide As HideRowFilter = sprTransDetails_Sheet1.RowFilter
            ' When this returns Nothing, every non-empty row is scanned by index. Otherwise only
            ' the row indexes it lists are checked, so a selected row that the filter hides is not
            ' deleted.
            Dim inArray() As Integer = hdrowHide.GetIntersectedFilteredInRows()

            If inArray Is Nothing Then

                For R = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(R) Then
                        lngMasterID = Val(sprTransDetails_Sheet1.Cells(R, 0).Value)
                        lngChallanNo = Val(sprTransDetails_Sheet1.Cells(R, 19).Value)

                        ' Val turns an empty or non-numeric cell into 0. A row is deleted only
                        ' when it has a positive ID and no challan number in column 19; rows that
                        ' already have a challan stay.
                        If lngChallanNo = 0 And lngMasterID > 0 Then
                            Dim str As String = ""
                            Dim strTable As String
                            If blnIsMySql = False Then
                                strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                            Else
                                strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                            End If

                            str = "Delete From " & strTable & " Where ID=" & lngMasterID
                            CheckDatabaseConnection()
                            RunSql(str)
                        End If
                    End If

                Next
            Else
                For R = 0 To inArray.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(inArray(R)) Then

                        lngMasterID = Val(sprTransDetails_Sheet1.Cells(inArray(R), 0).Value)
                        lngChallanNo = Val(sprTransDetails_Sheet1.Cells(inArray(R), 19).Value)

                        If lngChallanNo = 0 And lngMasterID > 0 Then
                            Dim str As String = ""
                            Dim strTable As String
                            If blnIsMySql = False Then
                                strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                            Else
                                strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                            End If
                            str = "Delete From " & strTable & " Where ID=" & lngMasterID
                            CheckDatabaseConnection()
                            RunSql(str)
                        End If
                    End If

                Next

            End If

            ' The message appears even when no row qualified. The grid is then reloaded so deleted
            ' rows disappear.
            MsgBox("Deletion Process Completed Successfully.")
            LoadAllTransaction(False)
        End If

    End Sub

    ''' <summary>
    ''' Ignores the selection and deletes every qualifying row, in the whole grid or among the rows
    ''' the filter lets through, with a single statement.
    ''' </summary>
    Private Sub DeleteAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionToolStripMenuItem.Click
        If MsgBox("This will delete only those transaction for which challan is not Prepared/Paid. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim R As Integer
            Dim lngChallanNo As Long = 0
            Dim lngMasterID As Long = 0
            Dim strQuery As String = ""
            Dim hdrowHide As HideRowFilter = sprTransDetails_Sheet1.RowFilter
            Dim inArray() As Integer = hdrowHide.GetIntersectedFilteredInRows()

            If inArray Is Nothing Then

                For R = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    lngMasterID = Val(sprTransDetails_Sheet1.Cells(R, 0).Value)
                    lngChallanNo = Val(sprTransDetails_Sheet1.Cells(R, 19).Value)

                    ' IDs are collected into a comma list, so IDs 5, 9 and 12 give "5, 9, 12" and
                    ' produce "Where ID IN(5, 9, 12)".
                    If lngChallanNo = 0 And lngMasterID > 0 Then
                        If strQuery = "" Then
                            ' Assigning the Long to the string converts it implicitly; later IDs
                            ' are appended with a comma and a space.
                            strQuery = lngMasterID
                        Else
                            strQuery = strQuery & ", " & lngMasterID

                        End If

                    End If
                Next
            Else
                For R = 0 To inArray.Length - 1

                    lngMasterID = Val(sprTransDetails_Sheet1.Cells(inArray(R), 0).Value)
                    lngChallanNo = Val(sprTransDetails_Sheet1.Cells(inArray(R), 19).Value)

                    If lngChallanNo = 0 And lngMasterID > 0 Then
                        If strQuery = "" Then
                            strQuery = lngMasterID
                        Else
                            strQuery = strQuery & ", " & lngMasterID

                        End If

                    End If
                Next


            End If
            ' If no row qualifies, no SQL runs, no message appears and the grid is not reloaded.
            If strQuery <> "" Then
                Dim str As String = ""
                Dim strTable As String
                If blnIsMySql = False Then
                    strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                Else
                    strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                End If
                str = "Delete From " & strTable & " Where ID IN(" & strQuery & ")"
                CheckDatabaseConnection()
                RunSql(str)
                MsgBox("Deletion Process Completed Successfully.")
                LoadAllTransaction(False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' A challan can be used in more than one quarter, so a quarter other than the first list entry
    ''' must be chosen before any deletion happens.
    ''' </summary>
    Private Sub DeleteChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information)
            cboQuarter.Focus()
        Else
            If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                'Code to clear Reference to Challan ID
                Dim lngChallanID As Long = 0

                ' The challan ID comes from column 1 of the active row in the challan grid. A
                ' blank or zero value deletes nothing and shows no message.
                lngChallanID = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)

                If lngChallanID > 0 Then
                    Dim str As String = ""
                    Dim strTable As String
                    strTable = "TDS_ComputationChallan"
                    ' The challan row is removed first. The transactions tagged to it are then
                    ' reset so none still point at a challan that no longer exists.
                    str = "Delete From " & strTable & " Where ChallanID=" & lngChallanID
                    CheckDatabaseConnection()
                    RunSql(str)

                    If blnIsMySql = False Then
                        strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
                    Else
                        strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
                    End If


                    ' The update has no quarter or assessee condition, so every transaction in
                    ' this tax-year table tagged to the challan goes back to TagedChallanID 0 with
                    ' status 'NotPrepared'.
                    str = "Update " & strTable & " Set TagedChallanID =0, ChallanStatus='NotPrepared' Where TagedChallanID=" & lngChallanID

                    CheckDatabaseConnection()
                    RunSql(str)

                    MsgBox("Deletion Process Completed Successfully.")
                    ' Both grids are reloaded because both the challan list and the transaction
                    ' tags have changed.
                    LoadChallanDetails()
                    LoadAllTransaction(False)

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gathers the distinct PANs still to be checked, checks their format locally, sends the rest
    ''' through ProcessPANNew, records the verified PANs in the deductee master for form 27Q, and
    ''' flags invalid PANs in the transactions.
    ''' </summary>
    Private Sub VerifyPANForSelectedQuarterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyPANForSelectedQuarterToolStripMenuItem.Click


        ' An expired demo licence stops the check before anything is changed.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Your Demo Version Expired. Contact Northwind Softworks, Example City. 0000-0000000, 0000000000", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        '=================== CHECKING DIRECTORY ==================================

        Dim strMessage As String = "Followig Procedure will be perform with this option." & vbCrLf & vbCrLf & _
        "1. Distinct PAN will be collected from your TDS Details excluding PANAPPLIED, PANINVALID and PANNOTAVBL." & vbCrLf & vbCrLf & _
        "2. PAN which are already verified in Deductee Master will be excluded." & vbCrLf & vbCrLf & _
        "3. On Remaning PAN auto PAN Verification from ITD will be perform provided Internet is connected and availability of the response from ITD website" & vbCrLf & vbCrLf & _
        "4. Verified PAN will be auto added in Deductee Master of respective Form." & vbCrLf & vbCrLf & _
        "5. Invalid PAN mark with color in TDS Details." & vbCrLf & vbCrLf & _
    "6. In case of Revised Return PAN check will be perform for records where Updation Mode is Selected." & vbCrLf & vbCrLf & _
    "Do you want to continue?"

        If MsgBox(strMessage, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' The working folder is Temp under the startup path, named after the computer with "-1"
        ' added. It is created if it is missing.
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1") = False Then
            System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1")
        End If

        Dim strSQL As String = ""
        Dim strTable As String

        If blnIsMySql = False Then
            strTable = "[TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "]"
        Else
            strTable = "`TDSForm144_NonResidentTDSTransaction_" & strTaxYear & "`"
        End If

        CheckNonResidentTDSTable("")

        ' Both queries take distinct PAN and name for this assessee, quarter and return type. They
        ' leave out blank and placeholder PANs, and PANs already marked verified in the form 27Q
        ' deductee master. Revised returns also keep only rows whose UpdationMode is Add,
        ' PanUpdate or Update.
        If cboReturnType.Text = "Original" Then
            'IMPORTANT in Original Return CHECK PANVERIFIED IN MASTER IS NOT REQUIRED
            strSQL = "Select Distinct PAN,DeducteeName From " & strTable & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "' " & _
            " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
            " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27Q' And PANVerified=1) order by PAN "


        Else
            'IMPORTANT in Revised Return CHECK PANVERIFIED IN TDS TRANSACTION IS NOT REQUIRED BECAUSE some PAN may be different from original return
            'SO IN CASE OF REVISES RETURN ANY PAN ONE CHECKED WITH ITD WITH ONE FORM (e.g 26 Q) IN CASE OF 24Q can be avoided.

            strSQL = "Select Distinct PAN,DeducteeName From " & strTable & " Where AssesseeNo =" & Str(lblAssesseeNo.Text) & " And Quarter ='" & Replace(cboQuarter.Text, "'", "''") & "' And ReturnType = '" & Replace(cboReturnType.Text, "'", "''") & "'" & _
            " And UpdationMode IN ('Add','PanUpdate','Update') And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " & _
            " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27Q' And PANVerified=1) order by PAN "

        End If

        ' The late-bound FileSystemObject is used later to read the result files.
        Dim objFileO = CreateObject("Scripting.FileSystemObject")
        ' Clearing the folder first ensures that any ValidPAN.txt or InValidPAN.txt found later
        ' was written by this run.
        For Each FI In My.Computer.FileSystem.GetFiles(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1")
            My.Computer.FileSystem.DeleteFile(FI)
        Next

        Dim dr As SqlClient.SqlDataReader
        Dim drM As MySql.Data.MySqlClient.MySqlDataReader
        Dim strPAN As String
        Dim strDPAN As String = ""

        Dim strName As String
        Dim strInvalidPANList As String = ""
        Dim blnResponseReceive As Boolean

        DataGateway.CheckDatabaseConnection()

        If blnIsMySql = False Then
            dr = GetReader(strSQL)

            FileOpen(3, System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

            While dr.Read
                strPAN = Trim(IIf(IsDBNull(dr("PAN")) = True, "", dr("PAN")))
                strName = Trim(IIf(IsDBNull(dr("DeducteeName")) = True, "", dr("DeducteeName")))

                lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN

                System.Windows.Forms.Application.DoEvents() 'added on 15-07-2016 to refresh the lblstatus. lSastatus.refresh is obsolete

                ' The query is distinct on PAN and name, so the same PAN with two names arrives on
                ' consecutive rows because of the ORDER BY. strDPAN lets only its first row
                ' through.
                If strPAN <> strDPAN Then
                    strDPAN = strPAN

                    blnResponseReceive = False


                    ' PANs that pass CheckPan are written to PANList.txt as "PAN-Name" lines.
                    ' Failing PANs are added to strInvalidPANList with a leading caret, so two
                    ' failures give "^P1^P2".
                    If CheckPan(strPAN) = True Then

                        PrintLine(3, strPAN & "-" & strName)
                    Else
                        strInvalidPANList = strInvalidPANList & "^" & strPAN
                    End If
                End If
            End While
            dr.Close()
        Else
            drM = GetReaderMysql(strSQL)

            FileOpen(3, System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\PANList.txt", OpenMode.Output)

            While drM.Read
                strPAN = Trim(IIf(IsDBNull(drM("PAN")) = True, "", drM("PAN")))
                strName = Trim(IIf(IsDBNull(drM("DeducteeName")) = True, "", drM("DeducteeName")))

                lblStatus.Text = "TDS : Collecting PAN Record :" & strPAN

                System.Windows.Forms.Application.DoEvents() 'added on 15-07-2016 to refresh the lblstatus. lSastatus.refresh is obsolete

                If strPAN <> strDPAN Then
                    strDPAN = strPAN

                    blnResponseReceive = False


                    If CheckPan(strPAN) = True Then

                        PrintLine(3, strPAN & "-" & strName)
                    Else
                        strInvalidPANList = strInvalidPANList & "^" & strPAN
                    End If
                End If
            End While
            drM.Close()

        End If


        ' The list file is closed before ProcessPANNew runs, so its contents are complete on disk.
        FileClose(3)
        lblStatus.Text = "PAN File submitted : Waiting Response..."

        ' When this returns False, only PANs already rejected by CheckPan are flagged and no
        ' result message is shown.
        If ProcessPANNew(False) = True Then
            lblStatus.Text = "PAN File : Response Received"

            Dim strRes As String = ""

            ' Each line of ValidPAN.txt holds the PAN in its first 10 characters and the name from
            ' character 12 onward. For example, "ABCDE1234F-Some Name" gives the PAN "ABCDE1234F"
            ' and the name "Some Name".
            If Dir(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\ValidPAN.txt", FileAttribute.Directory) <> "" Then

                Dim odt As New DataTable

                Dim strSQC As String = "Select ID,AssesseeNo, FormNo,PAN,DeducteeName,PANVerified From TDS_DeducteeDetails Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " And FormNo='27Q' "
                CheckDatabaseConnection()
                ' All form 27Q deductee rows for this assessee are loaded, so each verified PAN
                ' either updates its existing row or becomes a new one.
                odt = Connect.GetTable(strSQC)

                Dim objStream As Object
                Dim odr1 As DataRow

                ' In FileSystemObject, 1 opens the file for reading and 0 reads it as ASCII.
                objStream = objFileO.OpenTextFile(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\ValidPAN.txt", 1, 0)

                Dim strMainAddress As String

                While Not objStream.AtEndOfStream
                    Dim str As String

                    str = objStream.ReadLine
                    strRes = str

                    If strRes <> "" Then
                        strMainAddress = Mid(strRes, 12)
                        ' An existing row for the PAN is changed in place. Otherwise a new row is
                        ' built, and the second lookup below still finds nothing, so the new row
                        ' is added exactly once. If the same PAN appears again later, it updates
                        ' that added row.
                        If odt.Select("PAN = '" & Strings.Left(strRes, 10) & "'").Length = 0 Then
                            odr1 = odt.NewRow
                        Else
                            odr1 = odt.Select("PAN = '" & Strings.Left(strRes, 10) & "'")(0)
                        End If

                        lblStatus.Text = "Updating Master for verified PAN :" & Strings.Left(strRes, 10)

                        odr1("AssesseeNo") = Val(lblAssesseeNo.Text)
                        odr1("PAN") = Strings.Left(strRes, 10)
                        odr1("DeducteeName") = strMainAddress
                        odr1("PANVerified") = 1
                        odr1("FormNo") = "27Q"

                        If odt.Select("PAN = '" & Strings.Left(strRes, 10) & "'").Length = 0 Then
                            odt.Rows.Add(odr1)
                        End If
                    End If

                End While
                objStream.Close()
                ' Writes the changed and added rows back, with strSQC as the select statement for
                ' the update.
                UpdateDataSet(strSQC, odt)
            End If

            '=========================== WORK ON INVALID PAN LIST AND UPDATE IT IN HTML FOR INVALID PAN ========================

            If Dir(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\InValidPAN.txt", FileAttribute.Directory) <> "" Then

                ' Lines from InValidPAN.txt are added to strInvalidPANList as they stand, with no
                ' caret in front, unlike the CheckPan failures.
                Dim objStreamInvalid = objFileO.OpenTextFile(System.Windows.Forms.Application.StartupPath & "\Temp\" & System.Windows.Forms.SystemInformation.ComputerName & "-1\InValidPAN.txt", 1, 0)
                Dim strInvalidPAN As String
                While Not objStreamInvalid.AtEndOfStream

                    strInvalidPAN = objStreamInvalid.ReadLine
                    strInvalidPANList = strInvalidPANList + strInvalidPAN
                    System.Windows.Forms.Application.DoEvents() 'added on 15-07-2016 to refresh the lblstatus. lSastatus.refresh is obsolete
                End While
                objStreamInvalid.Close()

            End If

            lblStatus.Text = ""

            ' UpdatePANFlag receives both the local and the returned invalid PANs, and the grid is
            ' reloaded to show the flags. An empty list leads to the success message instead.
            If strInvalidPANList <> "" Then
                UpdatePANFlag(strInvalidPANList)

                LoadAllTransaction(False)
            End If

            If strInvalidPANList = "" Then
                MsgBox("Congratulation All PAN Verified excluding PANAPPLIED, PANINVALID and PANNOTAVBL", MsgBoxStyle.Information)
            Else
                MsgBox("Invalid PANs are found in your TDS Annexure" & vbCrLf & "Use the PAN Flag Filter to know Invalid PAN Entries", MsgBoxStyle.Critical)
            End If

        Else
            ' Even without a response, the PANs that CheckPan rejected are still flagged before
            ' the method exits.
            If strInvalidPANList <> "" Then
                UpdatePANFlag(strInvalidPANList)

                LoadAllTransaction(False)
            End If
            lblStatus.Text = "PAN Verification Response not Received"
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' This line is reached only when ProcessPANNew returned True.
        lblStatus.Text = "PAN Verification Completed"

        Me.Cursor = Cursors.Default

    End Sub

End Class
