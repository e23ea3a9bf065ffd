' Prepares the salary TDS quarterly statement for financial years from 2018-2019 onward and then
' hands off to the newer return writer. Original returns first pass deductor and
' responsible-person checks. The challan and deductee flags are then reset. Revised returns open
' the output file through OpenSaveDialog, count added and updated challans from the grid and query
' the deductee table. In Q4 the annual salary table is also counted. Revised returns finally need
' a consolidated .tds file in the shared folder before GenerateETDSReturnFromFY201819Onwards runs,
' with the counts, flags and paths left in form-level fields.
Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub leaves without generating a return. Any runtime error jumps to
    ''' Err_Renamed, which shows the message and leaves through ExitFunction.
    ''' </summary>
    Private Sub Generate24QFVUFileFromComputationFY201819Onwards()
        Dim I As Long
        Dim strQStr As String
        On Error GoTo Err_Renamed

        ' The checks run in a fixed order and stop at the first failure, so the user corrects one
        ' field per click. Revised returns skip them and go straight to the flag reset.
        If cboReturnType.Text = "Original" Then
            If Trim(txtPAN.Text) = "" Then
                MsgBox("Please give the PAN of Deductor." & vbCrLf & "Mandatory to mention the PAN  of the Deductor. If deductor is not required to have a PAN mention PANNOTREQD", MsgBoxStyle.Information)
                txtPAN.Focus()
                Exit Sub
            End If
            If CheckTAN(frmAssesseeIndex.txtTAN.Text) = False Then
                MsgBox("Mention the 10 Character  TAN of the deductor.  Should be all CAPITALS. Update it in your Assessee Index", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Trim(txtEmail.Text) = "" And Trim(txtPREmail.Text) = "" Then
                MsgBox("E-mail id of deductor/collector or person responsible for deducting/collecting tax should be provided.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                Exit Sub
            End If

            ' Government deductors pass if any one of five contact boxes is filled. For every
            ' other type only the responsible person's mobile counts, so a landline alone is
            ' rejected.
            If cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government" Then

                If Trim(txtSTD.Text) = "" And Trim(txtPhone.Text) = "" And Trim(txtPRSTD.Text) = "" And Trim(txtPRPhone.Text) = "" And Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Either mobile no. should be provided or Telephone no. and STD code of deductor or responsible person should be provided.", MsgBoxStyle.Information)
                    ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If

            Else
                If Trim(txtPRMobileNo.Text) = "" Then
                    MsgBox("Mobile no. of responsible person should be provided.", MsgBoxStyle.Information)
                    ShowDeductorInfo()
                    txtPRMobileNo.Focus()
                    Exit Sub
                End If
            End If

            If cboDeductorType.Text = "" Then
                MsgBox("Please select the Type of the Deductor.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                cboDeductorType.Focus()
                Exit Sub
            End If

            If Trim(txtPRName.Text) = "" Then
                MsgBox("Please give the Name of Person responsible for Deduction .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRName.Focus()
                Exit Sub
            End If

            If Trim(txtPRDesignation.Text) = "" Then
                MsgBox("Please give the Designation of the Person responsible for Deduction  .", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRDesignation.Focus()
                Exit Sub
            End If
            ' The length is measured after trimming, so " 5600" has length 4 and fails. "560 001"
            ' has length 7 and passes, because inner spaces are counted.
            If txtPIN.Text = "" Or Len(Trim(txtPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Deductor Address.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPIN.Focus()
                Exit Sub
            End If
            If txtPRPIN.Text = "" Or Len(Trim(txtPRPIN.Text)) < 6 Then
                MsgBox("Please give the Pincode in the Person responsible Address.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRPIN.Focus()
                Exit Sub
            End If

            ' These two checks compare the raw text without trimming, so a box holding only spaces
            ' counts as filled.
            If txtPRSTD.Text = "" And txtPRPhone.Text <> "" Then
                MsgBox("Please give proper STD Code of the Person Responsible if Telephone Number is given.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRSTD.Focus()
                Exit Sub
            End If
            If txtPRSTD.Text <> "" And txtPRPhone.Text = "" Then
                MsgBox("Please give proper Phone No. of the Person Responsible if STD Code is given", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRPhone.Focus()
                Exit Sub
            End If

            ' An empty mobile passes here. A filled one must be exactly 10 characters after
            ' trimming, so "98450 12345", at 11 characters, fails.
            If Trim(txtPRMobileNo.Text) <> "" And Len(Trim(txtPRMobileNo.Text)) <> 10 Then
                MsgBox("Please enter valid 10 digit Mobile Number of the Person Responsible.", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtPRMobileNo.Focus()
                Exit Sub
            End If

            ' The AIN is demanded only for the two government types. Because it comes last, all
            ' other missing details are reported before it.
            If (cboDeductorType.Text = "Central Government" Or cboDeductorType.Text = "State Government") And Trim(txtAIN.Text) = "" Then
                MsgBox("In Case of Central or State Government Deductor AIN Code of PAO/TO/CDDO is required. Please give the AIN", MsgBoxStyle.Information)
                ShowDeductorInfo()
                txtAIN.Focus()
                I = I + 1
                Exit Sub
            End If
        End If

        ' The reset comes before the Revised branch, so an Original return always hands zero
        ' challan counts and false flags to the writer.
        int24QChallanAdded = 0
        int24QChallanCorrected = 0
        bln24QChallanAdded = False
        bln24QTDSDetails = False
        bln24QChallanDetails = False

        If cboReturnType.Text = "Revised" Then
            ' Output file number 2 is opened here only for Revised returns. The form number is
            ' "24" plus the quarter plus "C", so Q3 gives "24Q3C". A cancelled dialog leaves
            ' without generating.
            If OpenSaveDialog(txtDeductorName.Text, "24" & cboQuarter.Text & "C", "") = False Then Exit Sub
            Application.DoEvents()


            ' Deductor details are marked as changed for every Revised return.
            bln24QDeductorDetails = True

            For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                If sprChallan_Sheet1.Cells(I, 2).Text.StartsWith("A") Then
                    int24QChallanAdded = int24QChallanAdded + 1
                    bln24QChallanAdded = True
                End If
                If sprChallan_Sheet1.Cells(I, 2).Text.StartsWith("U") Then
                    int24QChallanCorrected = int24QChallanCorrected + 1
                    bln24QChallanDetails = True
                End If
            Next
            ' strQStr holds the challan table name first. The query below reads it on its
            ' right-hand side before replacing it with the SQL text, so these two steps must stay
            ' in this order.
            strQStr = "TDS_ComputationChallan"

            Dim strTableNameFor26QTransaction As String

            If blnIsMySql = False Then
                strTableNameFor26QTransaction = "[TDS_SalaryTDSTransaction_" & lblFY.Text & "]"
            Else
                strTableNameFor26QTransaction = "TDS_SalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
            End If

            ' Counts deductee rows of this quarter and return type that were added, updated or
            ' PAN-updated. It leaves out rows tagged to challans newly added in the same revision.
            ' The single result only feeds the TDS-details flag.
            strQStr = "Select Count(UpdationMode) as UpdateDeducteeCount From " & strTableNameFor26QTransaction & "  " &
               "Where AssesseeNo = " & lblAssesseeNo.Text & " And Quarter ='" & cboQuarter.Text & "' " &
               " And ReturnType ='" & cboReturnType.Text & "' " &
               " And Upper(UpdationMode) IN ('PANUPDATE','ADD', 'UPDATE') And TagedChallanID Not IN ( " &
               "Select ChallanID From " & strQStr & " Where AssesseeNo = " & lblAssesseeNo.Text & " And FY='" & lblFY.Text & "' " &
               "And Quarter='" & cboQuarter.Text & "' And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) = 'ADD') "
            If blnIsMySql = False Then
                Dim dr As SqlClient.SqlDataReader
                dr = GetReader(strQStr)
                If dr.Read Then
                    ' A null count is taken as 0, and one qualifying row is enough to set the
                    ' flag.
                    If Val(IIf(IsDBNull(dr("UpdateDeducteeCount")), 0, dr("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If
                dr.Close()
            Else
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = GetReaderMysql(strQStr)
                If dr.Read Then
                    If Val(IIf(IsDBNull(dr("UpdateDeducteeCount")), 0, dr("UpdateDeducteeCount"))) > 0 Then
                        bln24QTDSDetails = True
                    End If
                End If
                dr.Close()
            End If

        End If

        Dim strTableNameFor26QTransactionNew As String

        ' For this annual table the SQL Server name uses brackets. The MySQL name keeps the hyphen
        ' inside backticks, so "2018-2019" gives `TDS_AnnualSalaryTDSTransactionNew_2018-2019`.
        If blnIsMySql = False Then
            strTableNameFor26QTransactionNew = "[TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "]"
        Else
            strTableNameFor26QTransactionNew = "`TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text & "`"
        End If

        ' The reset sits before the quarter test, so Q1 to Q3 hand over zero salary corrections
        ' and a false salary flag.
        int24QSalaryCorrected = 0
        bln24QSalaryDetail = False
        If cboQuarter.Text = "Q4" Then
            ' The three table checks run before any count is taken, and only in Q4.
            CheckAnnualSalaryTDSTransactionTableNew()
            CheckComputationChapVIDetailsTable()
            CheckComputationUnderSection10DetailsTable()
            ' Added and deleted annual rows are counted by assessee and return type, with no
            ' quarter filter.
            strQStr = "Select Count(*) as SalaryCorrected From " & strTableNameFor26QTransactionNew & "  " &
               "Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) IN ('ADD', 'DELETE')"

            If blnIsMySql = False Then
                Dim dr As SqlClient.SqlDataReader
                dr = GetReader(strQStr)
                If dr.Read Then
                    int24QSalaryCorrected = Val(IIf(IsDBNull(dr("SalaryCorrected")), 0, dr("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If

                End If
                dr.Close()
            Else
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = GetReaderMysql(strQStr)
                If dr.Read Then
                    int24QSalaryCorrected = Val(IIf(IsDBNull(dr("SalaryCorrected")), 0, dr("SalaryCorrected")))
                    If int24QSalaryCorrected > 0 Then
                        bln24QSalaryDetail = True
                    Else
                        bln24QSalaryDetail = False
                    End If

                End If
                dr.Close()
            End If

            Dim int24QPanSalaryCorrected As Long
            bln24QPanSalaryDetail = False

            ' PAN-updated annual rows go into their own count and flag, apart from the added and
            ' deleted rows counted above.
            strQStr = "Select Count(*) as SalaryCorrected From " & strTableNameFor26QTransactionNew & "  " &
                "Where AssesseeNo =" & lblAssesseeNo.Text & " And ReturnType ='" & cboReturnType.Text & "' And Upper(UpdationMode) IN ('PANUPDATE')"

            If blnIsMySql = False Then
                Dim dr As SqlClient.SqlDataReader
                dr = GetReader(strQStr)
                If dr.Read Then
                    int24QPanSalaryCorrected = Val(IIf(IsDBNull(dr("SalaryCorrected")), 0, dr("SalaryCorrected")))
                    If int24QPanSalaryCorrected > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If

                End If
                dr.Close()
            Else
                Dim dr As MySql.Data.MySqlClient.MySqlDataReader
                dr = GetReaderMysql(strQStr)
                If dr.Read Then
                    int24QPanSalaryCorrected = Val(IIf(IsDBNull(dr("SalaryCorrected")), 0, dr("SalaryCorrected")))
                    If int24QPanSalaryCorrected > 0 Then
                        bln24QPanSalaryDetail = True
                    Else
                        bln24QPanSalaryDetail = False
                    End If

                End If
                dr.Close()
            End If

        End If

        If cboReturnType.Text = "Revised" Then



        End If

        ' This routine sets the same fixed FVU version string on every run.
        strFVUVersion = "9.5"
        strCINFilePath = strCINFileName
        If cboReturnType.Text = "Revised" Then

            Dim strQAIPFolder, strQPhysicalAIPPath As String

            strQAIPFolder = strSharedFolderPath & "\TDS Consolidate File"
            If Not System.IO.Directory.Exists(strQAIPFolder) Then
                System.IO.Directory.CreateDirectory(strQAIPFolder)
            End If
            strQAIPFolder = strQAIPFolder & "\" & lblFY.Text
            If Not System.IO.Directory.Exists(strQAIPFolder) Then
                System.IO.Directory.CreateDirectory(strQAIPFolder)
            End If

            ' For FY "2018-2019" in Q4 this builds "<TAN>_201819_24Q_Q4.tds" under "TDS
            ' Consolidate File\2018-2019" in the shared folder.
            strQPhysicalAIPPath = strQAIPFolder & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"

            ' A file at the standard path replaces whatever path the form field held from an
            ' earlier run.
            If System.IO.File.Exists(strQPhysicalAIPPath) Then
                strConsolidateFilePath24Q = strQPhysicalAIPPath
            End If

            ' There are three outcomes. A stored path that exists is used as is. A stored path
            ' whose file is missing leads to a browse and a copy. An empty path leads to a browse
            ' and an overwriting copy.
            If strConsolidateFilePath24Q <> "" Then
                If System.IO.File.Exists(strConsolidateFilePath24Q) = False Then
                    MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                    Dim ODialog1 As New OpenFileDialog()
                    ODialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    ODialog1.FilterIndex = 1
                    ' Any dialog result other than OK counts as a cancel. File number 2, opened by
                    ' OpenSaveDialog, is closed before leaving so a later run can reopen it.
                    If ODialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        FileClose(2)
                        Exit Sub
                    End If

                    strQAIPFolder = strSharedFolderPath & "\TDS Consolidate File"
                    If Not System.IO.Directory.Exists(strQAIPFolder) Then
                        System.IO.Directory.CreateDirectory(strQAIPFolder)
                    End If
                    strQAIPFolder = strQAIPFolder & "\" & lblFY.Text
                    If Not System.IO.Directory.Exists(strQAIPFolder) Then
                        System.IO.Directory.CreateDirectory(strQAIPFolder)
                    End If

                    strQPhysicalAIPPath = strQAIPFolder & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"
                    ' This branch is reached only when the standard path was absent at the earlier
                    ' check, so the copy without overwrite normally has nothing to collide with.
                    ' If a file appears there meanwhile, Copy raises an error and the handler
                    ' reports it.
                    System.IO.File.Copy(ODialog1.FileName, strQPhysicalAIPPath)
                    strConsolidateFilePath24Q = strQPhysicalAIPPath
                End If
            Else
                MsgBox("Please browse the Consolidate File from which you have prepared the Revised TDS Return", MsgBoxStyle.OkOnly)
                Dim ODialog1 As New OpenFileDialog()
                ODialog1.Filter = "TDS Consolidated Files (*.tds)| *.tds"

                ODialog1.FilterIndex = 1
                If ODialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    FileClose(2)
                    Exit Sub
                End If
                strQAIPFolder = strSharedFolderPath & "\TDS Consolidate File"
                If Not System.IO.Directory.Exists(strQAIPFolder) Then
                    System.IO.Directory.CreateDirectory(strQAIPFolder)
                End If
                strQAIPFolder = strQAIPFolder & "\" & lblFY.Text
                If Not System.IO.Directory.Exists(strQAIPFolder) Then
                    System.IO.Directory.CreateDirectory(strQAIPFolder)
                End If

                strQPhysicalAIPPath = strQAIPFolder & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & Microsoft.VisualBasic.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"
                ' With overwrite set, a browsed file replaces any consolidated file already at the
                ' standard path for this TAN, FY and quarter.
                System.IO.File.Copy(ODialog1.FileName, strQPhysicalAIPPath, True)
                strConsolidateFilePath24Q = strQPhysicalAIPPath
            End If

        End If

        ' Runs for both return types once the flags, counts and consolidated path above are in
        ' place.
        GenerateETDSReturnFromFY201819Onwards()

ExitFunction:

        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : Generate24QFVUFileFromComputation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitFunction

    End Sub


End Class
