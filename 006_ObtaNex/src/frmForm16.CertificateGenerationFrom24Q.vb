' Rebuilds the Form 16 certificate records for one assessee, assessment year and form type from
' the financial year's saved annual salary table. The header and trailer tables are cleared, then
' refilled with one row each from the form's fields. The info table is cleared, then gets one row
' per live salary row, with a certificate number, period, PAN, address and TDS totals. For each
' employee it calls ImportPaymentSummary, ImportAnnexureI, ImportAnnexureII and Import16PARTBNew,
' passing the same PAN, name and certificate number. Any error shows a message and is re-raised to
' the caller.
#Region "Imports directives"
Imports System.Xml.XPath
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Math
#End Region

Partial Public Class frmForm16
    Inherits System.Windows.Forms.Form

    Private Sub GenerateCertificateFrom24Q()
        On Error GoTo ErrGen

        Dim strSql As String
        Dim strSqlInfo As String
        Dim strTableName As String
        Dim tblHead As DataTable
        Dim rowHead As DataRow
        Dim CtlNumber As Long
        Dim tblInfo As DataTable
        Dim rowInfo As DataRow
        Dim tblReportingEntity As DataTable
        Dim rowReportingEntity As DataRow
        Dim strDed As String
        Dim strFullDedName As String
        Dim tblNew As DataTable
        Dim rowNew As DataRow
        Dim blnIsRevised As Boolean
        Dim strCertificateNo As String
        Dim dblPaid As Double
        Dim dblDeducted As Double
        Dim strFormType As String = ""

        ' The 24Q Q4 annual salary computation (F12) saves the year's table, on MySQL named with "_" for "-".
        strTableName = "TDS_AnnualSalaryTDSTransaction_" & IIf(blnIsMySql, frmAssesseeIndex.cboFY.Text.Replace("-", "_"), frmAssesseeIndex.cboFY.Text)
        ' A missing table ends the routine before any delete runs, so certificates saved earlier
        ' for this form type remain.
        If CheckTableExist(strTableName) = False Then
            MsgBox("Form 24Q - Quarter-4- Salary Annexure not present for the selected AY. Certificate can not be generated")
            Exit Sub
        End If

        ' If none of the three options is checked, strFormType stays "", so the deletes and rows
        ' use an empty FormType and every certificate number stays "".
        If radManual.Checked Then
            strFormType = "16-Manual"
        Else
            If rad24Q.Checked Then
                strFormType = "16-24Q"
            Else
                If radComputation.Checked Then
                    strFormType = "16-Corporate"
                End If
            End If
        End If
        ' AY is the first four characters of txtAY. The old rows for this assessee, year and form
        ' type are removed first, so running the routine again replaces them instead of adding
        ' duplicates.
        strSql = "Delete From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        RunSql(strSql)
        ' After the delete this select returns no rows. It supplies the column layout for NewRow
        ' and is the command UpdateDataSet uses to insert the row.
        strSql = "Select * From TDS_TRACES_Certificate_FileHeader_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        tblHead = GetTable(strSql)
        rowHead = tblHead.NewRow()
        rowHead("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowHead("AY") = Strings.Left(txtAY.Text, 4)
        rowHead("DeductorName") = txtEmployerName.Text
        rowHead("DeductorAddress1") = txtEmployerAddress.Text
        rowHead("DeductorAddress2") = ""
        rowHead("DeductorAddress3") = ""
        rowHead("DeductorAddress4") = ""
        rowHead("DeductorAddress5") = ""
        rowHead("DeductorState") = ""
        rowHead("DeductorPincode") = ""
        rowHead("DeductorPhone") = ""
        rowHead("DeductorEmail") = ""
        rowHead("DeductorPAN") = txtEmployerPAN.Text
        rowHead("DeductorTAN") = txtTAN.Text
        rowHead("ProvReceiptNo") = ""
        rowHead("CITName") = txtCITAddress.Text
        rowHead("CITAddress1") = ""
        rowHead("CITAddress2") = ""
        rowHead("CITAddress3") = ""
        rowHead("CITAddress4") = ""
        rowHead("CITAddress5") = ""
        rowHead("CITCity") = txtCITCity.Text
        rowHead("CITPin") = txtCITPin.Text
        rowHead("PeriodFrom") = mskPeriodFrom.Text
        rowHead("PeriodTo") = mskPeriodTo.Text
        rowHead("LastUudatedOn") = ""
        rowHead("FormType") = strFormType
        tblHead.Rows.Add(rowHead)
        ' The header is saved at once, before the salary rows are read, so it stays even if a
        ' later step fails.
        UpdateDataSet(strSql, tblHead)

        strSql = "Delete From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        RunSql(strSql)
        strSql = "Select * From TDS_TRACES_Certificate_File_Traler_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        tblReportingEntity = GetTable(strSql)
        rowReportingEntity = tblReportingEntity.NewRow()
        rowReportingEntity("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowReportingEntity("AY") = Strings.Left(txtAY.Text, 4)
        rowReportingEntity("FormType") = strFormType
        ' Records the version of the running application in the trailer.
        rowReportingEntity("UtilityVersion") = Application.ProductVersion
        rowReportingEntity("AuthorizePerson") = txtPersonResponsibleName.Text
        rowReportingEntity("AuthorizePersonFatherName") = txtSonOrDaughterOf.Text
        rowReportingEntity("Designation") = txtCapacity.Text
        rowReportingEntity("CityPlace") = txtPlace.Text
        tblReportingEntity.Rows.Add(rowReportingEntity)
        ' The trailer is also written immediately, independent of the info rows saved at the end.
        UpdateDataSet(strSql, tblReportingEntity)
        blnIsRevised = False
        ' Only "Revised" in the Q4 combo selects revised salary rows. Any other text selects
        ' "Original".
        If cboQ4.Text = "Revised" Then
            blnIsRevised = True
        Else
            blnIsRevised = False
        End If
        strSql = "Delete From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        RunSql(strSql)
        ' The info select is kept in its own variable because strSql is reused inside the loop for
        ' address lookups, and UpdateDataSet needs this select at the end.
        strSqlInfo = "Select * From TDS_TRACES_Certificate_Info_16 Where AssesseeNo=" & lblAssesseeNo.Text & " And AY='" & Strings.Left(txtAY.Text, 4) & "' And FormType='" & strFormType & "'"
        tblInfo = GetTable(strSqlInfo)
        CtlNumber = 0
        ' SQL Server needs brackets and isnull, while MySQL uses ifnull. A null UpdationMode
        ' counts as "", so only rows marked 'Delete' are skipped.
        If blnIsMySql = False Then
            strSql = "Select *, PeriodFrom As DateFrom, PeriodTo As DateTo, ID As SrNo From [" & strTableName & "]  where AssesseeNo = " & lblAssesseeNo.Text & " And isnull(UpdationMode,'') Not IN ('Delete') " & _
                                " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' Order by SrNo"
        Else
            strSql = "Select *, PeriodFrom As DateFrom, PeriodTo As DateTo, ID As SrNo From " & strTableName & "  where AssesseeNo = " & lblAssesseeNo.Text & " And ifnull(UpdationMode,'') Not IN ('Delete') " & _
                                " And ReturnType = '" & IIf(blnIsRevised = True, "Revised", "Original") & "' Order by SrNo"
        End If
        tblNew = GetTable(strSql)
        strDed = ""
        strFullDedName = ""
        strCertificateNo = ""
        ' The certificate number ends in the row index plus one, in SrNo order. With 24Q checked,
        ' the third row gets "E-", the first three TAN characters, "-", the FY text and "-3".
        For CtlNumber = 0 To tblNew.Rows.Count - 1
            rowNew = tblNew.Rows(CtlNumber)
            rowInfo = tblInfo.NewRow()
            rowInfo("AssesseeNo") = Val(lblAssesseeNo.Text)
            rowInfo("AY") = Strings.Left(txtAY.Text, 4)
            rowInfo("FormType") = strFormType
            If radManual.Checked Then
                strCertificateNo = "M-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & CtlNumber + 1
            Else
                If rad24Q.Checked Then
                    strCertificateNo = "E-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & CtlNumber + 1
                Else
                    If radComputation.Checked Then
                        strCertificateNo = "C-" & Strings.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & CtlNumber + 1
                    End If
                End If
            End If
            rowInfo("CertificateNo") = strCertificateNo
            ' A null employee name becomes "", and the value is trimmed before it is stored and
            ' passed on.
            strFullDedName = IIf(IsDBNull(rowNew("EmployeeName")) = True, "", rowNew("EmployeeName")).ToString.Trim
            ' The row's own date is used when it parses. Otherwise the form's period is used, and
            ' if that text is not a date CDate fails and control jumps to ErrGen. Both branches
            ' store the text as dd-MMM-yyyy.
            If IsDate(IIf(IsDBNull(rowNew("DateFrom")) = True, "", rowNew("DateFrom")).ToString.Trim) = True Then
                rowInfo("PeriodFrom") = CDate(IIf(IsDBNull(rowNew("DateFrom")) = True, "", rowNew("DateFrom")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                rowInfo("PeriodFrom") = CDate(mskPeriodFrom.Text).ToString("dd-MMM-yyyy")
            End If
            If IsDate(IIf(IsDBNull(rowNew("DateTo")) = True, "", rowNew("DateTo")).ToString.Trim) = True Then
                rowInfo("PeriodTo") = CDate(IIf(IsDBNull(rowNew("DateTo")) = True, "", rowNew("DateTo")).ToString.Trim).ToString("dd-MMM-yyyy")
            Else
                rowInfo("PeriodTo") = CDate(mskPeriodTo.Text).ToString("dd-MMM-yyyy")
            End If
            rowInfo("DeducteeName") = strFullDedName
            ' This PAN is the key passed to every import call below, even when it is blank or
            ' fails CheckPan.
            strDed = IIf(IsDBNull(rowNew("PAN")) = True, "", rowNew("PAN")).ToString.Trim
            rowInfo("DeducteePAN") = strDed
            ' Addresses are looked up only for a PAN that passes CheckPan. When there are several
            ' matches, only the first reader row is used.
            If CheckPan(strDed) = True Then
                strSql = "Select Address1,Address2,Address3,Pin From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And PAN='" & strDed & "' And FormNo='24Q'"
                If blnIsMySql = False Then
                    Dim rdr As SqlDataReader
                    rdr = GetReader(strSql)
                    If rdr.HasRows Then
                        rdr.Read()
                        rowInfo("Address1") = IIf(IsDBNull(rdr("Address1")) = True, "", rdr("Address1"))
                        rowInfo("Address2") = IIf(IsDBNull(rdr("Address2")) = True, "", rdr("Address2"))
                        rowInfo("Address3") = IIf(IsDBNull(rdr("Address3")) = True, "", rdr("Address3"))
                        ' The deductee's Pin goes into Address4, and Address5 is always blank.
                        rowInfo("Address4") = IIf(IsDBNull(rdr("Pin")) = True, "", rdr("Pin"))
                        rowInfo("Address5") = ""
                    Else
                        rowInfo("Address1") = ""
                        rowInfo("Address2") = ""
                        rowInfo("Address3") = ""
                        rowInfo("Address4") = ""
                        rowInfo("Address5") = ""
                    End If
                    ' The reader is closed before the next employee's lookup opens another one.
                    rdr.Close()
                Else
                    Dim rdr As MySqlDataReader
                    rdr = GetReaderMysql(strSql)
                    If rdr.HasRows Then
                        rdr.Read()
                        rowInfo("Address1") = IIf(IsDBNull(rdr("Address1")) = True, "", rdr("Address1"))
                        rowInfo("Address2") = IIf(IsDBNull(rdr("Address2")) = True, "", rdr("Address2"))
                        rowInfo("Address3") = IIf(IsDBNull(rdr("Address3")) = True, "", rdr("Address3"))
                        rowInfo("Address4") = IIf(IsDBNull(rdr("Pin")) = True, "", rdr("Pin"))
                        rowInfo("Address5") = ""
                    Else
                        rowInfo("Address1") = ""
                        rowInfo("Address2") = ""
                        rowInfo("Address3") = ""
                        rowInfo("Address4") = ""
                        rowInfo("Address5") = ""
                    End If
                    ' The MySQL branch mirrors the SQL Server one through its own reader type.
                    rdr.Close()
                End If
            Else
                rowInfo("Address1") = ""
                rowInfo("Address2") = ""
                rowInfo("Address3") = ""
                rowInfo("Address4") = ""
                rowInfo("Address5") = ""
            End If

            ' Both totals are reset to zero before each call, so one employee's amounts are not
            ' carried into the next row.
            dblPaid = 0
            dblDeducted = 0
            ImportPaymentSummary(strDed, strFullDedName, strCertificateNo, dblPaid, dblDeducted)
            rowInfo("TotalTDSDeposited") = dblPaid
            ' CLng rounds half to even, so 1234.5 becomes 1234 and 1235.5 becomes 1236. The words
            ' therefore describe the rounded deposit, while TotalTDSDeposited keeps the exact
            ' value.
            rowInfo("AmtToWord") = AmtToWords(CLng(dblPaid))
            rowInfo("TotalTDSDeducted") = dblDeducted
            ' The row is only added in memory here. An error later in the loop leaves every info
            ' row unsaved, but the annexure and Part B imports for earlier employees have already
            ' run.
            tblInfo.Rows.Add(rowInfo)
            ImportAnnexureI(strDed, strFullDedName, strCertificateNo)
            ImportAnnexureII(strDed, strFullDedName, strCertificateNo)
            ' Part B receives the deposited total from the payment summary, so it must be called
            ' after ImportPaymentSummary.
            Import16PARTBNew(strDed, strFullDedName, strCertificateNo, dblPaid)
        Next
        ' All info rows are inserted in one UpdateDataSet call through the original info select.
        UpdateDataSet(strSqlInfo, tblInfo)
ExitLine:
        Exit Sub
ErrGen:
        ' After the message, the same error number, source and description are raised again, so
        ' the caller still sees the failure.
        MsgBox("Error at frmForm16 : GenerateCertificateFrom24Q " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
End Class
