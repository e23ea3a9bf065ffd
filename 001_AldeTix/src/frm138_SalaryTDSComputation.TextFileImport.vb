' Imports a TDS return text file (.txt) or consolidated file (.tds) into the database for the
' selected assessee, quarter and return type. The user picks the file; for Revised returns a saved
' consolidated file with the expected name is offered first. The file is then read line by line on
' the caret-separated record type. The header records are checked and the existing rows for the
' same scope are deleted. Challan, deductee and Q4 salary records then flow into DataTables, which
' are written back through Connect.UpdateDataSet. The grids and deductee masters are refreshed at
' the end.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Management
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlClient
Imports HtmlAgilityPack
Imports System.Web.UI.WebControls
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.VisualBasic.Devices
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Imports Syncfusion.Pdf
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Security.Cryptography
Imports TaxPro_TDS.DataGateway
Imports System.Web
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports FarPoint.Win
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.EnterpriseServices
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.ReportSource
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports
Imports System.Net.Mail
Imports Excel
Imports OpenQA.Selenium
Imports CISPLLicense
Imports OpenQA.Selenium.Support.UI
Imports System.Web.Services.Protocols
Imports Syncfusion.XlsIO
Imports System.Xml.Serialization
Imports Microsoft.Web.WebView2.WinForms
Imports System.Security.Policy
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub btnImportTextFile_Click(sender As Object, e As EventArgs) Handles btnImportTextFile.Click
        Dim strFVUPath As String
        strFVUPath = System.Environment.CurrentDirectory
        Dim OFD As New OpenFileDialog
        Dim strFilePath As String
        Dim strOriginalFilePath As String
        Dim objReader As StreamReader

        ' Builds the default consolidated file path from the TAN, the first four and last two
        ' characters of the FY label, and the quarter. For example, FY "2023-2024" with quarter Q4
        ' gives "<TAN>_202324_24Q_Q4.tds" in the current directory.
        strOriginalFilePath = strFVUPath & "\" & frmAssesseeIndex.txtTAN.Text & "_" & lblFY.Text.Substring(0, 4) & VB.Right(lblFY.Text, 2) & "_24Q_" & cboQuarter.Text & ".tds"

        ' Revised returns accept only a consolidated .tds file. Dir returns an empty string when
        ' the default file does not exist, and the user then has to browse for one.
        If cboReturnType.Text = "Revised" Then
            If Dir(strOriginalFilePath) <> "" Then
                If MsgBox("File Available is " & vbCrLf & strOriginalFilePath & vbCrLf & " Of Date " & FileDateTime(strOriginalFilePath) & vbCrLf & "Do you want to continue with the same ? Press No to manualy browse the file.", vbYesNo + vbQuestion) = MsgBoxResult.Yes Then
                    strFilePath = strOriginalFilePath
                    objReader = File.OpenText(strFilePath)
                Else
                    OFD.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                    OFD.FilterIndex = 1

                    If OFD.ShowDialog = DialogResult.Cancel Then Exit Sub
                    strFilePath = OFD.FileName
                    objReader = File.OpenText(OFD.FileName)

                End If

            Else
                OFD.Filter = "TDS Consolidated Files (*.tds)| *.tds"
                OFD.FilterIndex = 1
                MsgBox("We attempted to download the consolidate file with the same file name as Original. However the same file was not found.Please Load manualy the consolidated file after checking the properties of the file the file date must be the latest which you downloaded after last TDS return validation from official website. If the date of file is not of last downloaded consolidated file then select the appropriate latest downloaded consolidated file.", vbOKOnly + vbInformation)

                If OFD.ShowDialog = DialogResult.Cancel Then Exit Sub
                strFilePath = OFD.FileName
                objReader = File.OpenText(OFD.FileName)

            End If
        Else
            ' Original returns may load either a plain text return or a consolidated file. The
            ' extension chosen here later decides strTypeOfFile.
            OFD.Filter = "TDS Text Files (*.txt)| *.txt|TDS Consolidated Files (*.tds)| *.tds"
            OFD.FilterIndex = 1

            If OFD.ShowDialog = DialogResult.Cancel Then Exit Sub
            strFilePath = OFD.FileName
            objReader = File.OpenText(OFD.FileName)
        End If

        ' The reader has been opened on every path that reaches this point. The Finally block
        ' closes it even when a validation check below leaves through Exit Sub.
        Try
        If MsgBox("This will clear Challan Details and TDS Transaction for the Selected Criterion from the Database." & vbCrLf + "Do you want to continue?",
        vbExclamation + vbYesNo, "TaxPro Forms") = vbNo Then
            Exit Sub
        Else
            ' Records the file kind in a form-level field, using a case-insensitive extension
            ' test.
            If strFilePath.EndsWith(".tds", StringComparison.OrdinalIgnoreCase) Then
                strTypeOfFile = "Consolidate"
            Else
                strTypeOfFile = "Text"
            End If
            ' Each record counter starts at -1, so its first increment yields 0. The SD branch
            ' relies on this: a value of 0 or more means a salary row is already pending and must
            ' be added before a new one starts.
            lnDeducteeDetailRecordNo = -1
            lnSalDetailRecordNo = -1
            lnChallanRecordNo = -1
            lnSec16DetailRecordNo = -1
            lnChapVIADetailRecordNo = -1
            Dim FN As Long = 1

            Dim strEachLine As String
            Dim blnBatchImport As Boolean = False
            Dim strQuery4, strQueryCH, strQueryPrevYear, strSql As String
            Dim DTQ4 As New DataTable
            Dim DTCH As New DataTable
            Dim DTPrevYear As DataTable
            Dim drSal As DataRow
            Dim strValue(100) As String
            Dim lngDummy As Double
            Dim lngDeductee As Long = 0
            ' Application.DoEvents keeps the form repainting during long imports. Blank lines are
            ' skipped without being split.
            While Not objReader.EndOfStream
                Application.DoEvents()
                strEachLine = objReader.ReadLine
                If strEachLine <> "" Then
                    ' Field 1 of each caret-separated line is the record type that drives the
                    ' Select Case below.
                    strValue = Split(strEachLine, "^")
                    Select Case Trim(strValue(1))
                        Case "FH"
                            ' A value "C" in field 3 of the file header rejects the file outright,
                            ' before anything is deleted.
                            If strValue(3) = "C" Then
                                MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", vbInformation)
                                Exit Sub
                            End If

                            If cboReturnType.Text = "Revised" And strValue(4) <> "" Then
                                ' Field 4 is laid out as DDMMYYYY. It is shown to the user as
                                ' DD-MM-YYYY so they can confirm the consolidated file is the
                                ' latest one.
                                MsgBox("This is the Consolidated TDS File of" + " Date " + VB.Left(strValue(4), 2) + "-" + Mid(strValue(4), 3, 2) + "-" + VB.Right(strValue(4), 4) + vbCrLf + "Make sure this file is the latest downloaded consolidated TDS file to avoid any inconveyance in Rejection of TDS Return", vbInformation)
                            End If
                            txtConsolidateHash.Text = strValue(14)

                        Case "BH"
                            ' The batch header must carry the same TAN as the master index and
                            ' form number 138. Otherwise nothing is deleted or imported.
                            If strValue(12) <> frmAssesseeIndex.txtTAN.Text.Trim Then
                                MsgBox("TAN Present in File is not matching with the TAN given in Master Index. File will not be imported.", vbInformation)
                                Exit Sub
                            End If
                            If strValue(4) <> "138" Then
                                MsgBox("Not Form 138 File. Could not load the File.", vbInformation)
                                Exit Sub
                            End If

                            If cboReturnType.Text = "Revised" Then
                                ' A Revised import needs field 7 filled. Field 8 is compared with
                                ' the last processed receipt number, and the user may cancel when
                                ' they match.
                                If strValue(7) = "" Then
                                    MsgBox("File selected is not a consolidated file. Consolidated file can be request from the NSDL website with your TAN login option.", vbInformation)
                                    Exit Sub
                                End If

                                Dim newRecNum As String = strValue(8)
                                If strValue(8) = txtPreviousReceiptNo.Text Then
                                    If MsgBox("Warning : Receipt No. of Last Accepted Return present in consolidate file is same as that of Last Saved/Processed Return." & vbNewLine & " If your previously submitted return is Accepted partially of completely then it is mandatory to use the latest consolidate file" & vbNewLine & " Otherwiese if your receipt no is not matching with last accepted receipt non of any batch(C1 to C9)then it may be rejected" & vbNewLine & " Do you want to continue", MsgBoxStyle.Exclamation + vbYesNo) = MsgBoxResult.No Then Exit Sub
                                End If
                            End If
                            If Not IsDigitsOnly(strValue(16)) Then
                                MsgBox("Financial Year present in File is not valid. File will not be imported.", vbInformation)
                                Exit Sub
                            End If
                            ' The FY label is rebuilt from field 16. For example, "202324" becomes
                            ' "2023-2024". The challan delete and select below filter on this new
                            ' label.
                            lblFY.Text = VB.Left(strValue(16), 4) & "-20" & VB.Right(strValue(16), 2)
                            Call ReadBatchHeader(strValue)

                            ' Table names carry the tax year suffix. They are quoted with square
                            ' brackets for SQL Server and backticks for MySQL.
                            If Not blnIsMySql Then
                                strQueryCH = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                                strQuery4 = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
                            Else
                                strQueryCH = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
                                strQuery4 = "`TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "`"
                            End If

                            If blnBatchImport = False Then
                                CheckTDSSalaryTDSComputationTable("")
                                ' Clears earlier imported transactions, challans and, for Q4,
                                ' annual salary rows for this assessee, return type and quarter.
                                ' This lets the file replace them rather than add to them. The Q4
                                ' salary delete is not filtered by quarter.
                                strSql = "Delete From " & strQueryCH & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                                CheckDatabaseConnection()
                                Connect.RunSql(strSql)

                                CheckTDSComputationChallanTable()
                                strSql = "Delete From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                                CheckDatabaseConnection()
                                Connect.RunSql(strSql)

                                If cboQuarter.Text = "Q4" Then
                                    CheckAnnualSalaryTDSTransactionTableNew()
                                    strSql = "Delete From " & strQuery4 & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                                    CheckDatabaseConnection()
                                    Connect.RunSql(strSql)
                                End If
                            End If
                            ' strQueryCH changes here from a table name into a SELECT statement.
                            ' Every later UpdateDataSet call passes this text, so the loaded
                            ' DataTable and its write-back use the same query. This SELECT does
                            ' not filter by quarter.
                            If blnBatchImport = False Then strQueryCH = "Select * From " & strQueryCH & " Where AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                            DTQ4 = Connect.GetTable(strQueryCH)

                            ' DTPrevYear holds the challan rows for this FY, assessee, return type
                            ' and quarter. Challan records are appended to it.
                            If blnBatchImport = False Then strQueryPrevYear = "Select * From TDS_ComputationChallan Where FY ='" & lblFY.Text & "' And  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "' And Quarter ='" & cboQuarter.Text & "'"
                            DTPrevYear = Connect.GetTable(strQueryPrevYear)
                            If cboQuarter.Text = "Q4" Then
                                If blnBatchImport = False Then strQuery4 = "Select * From " & strQuery4 & " Where  AssesseeNo=" & lblAssesseeNo.Text & " And ReturnType='" & cboReturnType.Text & "'"
                                DTCH = Connect.GetTable(strQuery4)
                            End If

                        Case "CD"
                            ' Each challan is saved as soon as it is read. The MAX(ChallanID)
                            ' query right after it can then pick up the ID the database just
                            ' assigned, which is kept in lnFileChallanID for later records.
                            If blnBatchImport = False Then
                                lnChallanRecordNo = lnChallanRecordNo + 1
                                Call ReadChallanDetails(strValue, DTPrevYear)
                                Connect.UpdateDataSet(strQueryPrevYear, DTPrevYear)
                                DTPrevYear.AcceptChanges()

                                If Not blnIsMySql Then
                                    strSql = "Select isnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                                    Dim dtrChallanID As SqlDataReader = Connect.GetReader(strSql)
                                    If dtrChallanID.Read Then
                                        ' IIf evaluates both branches. A DBNull maps to an empty
                                        ' string, and Val turns that into 0.
                                        lnFileChallanID = Val(IIf(IsDBNull(dtrChallanID.Item("CID")), "", dtrChallanID.Item("CID")))
                                    Else
                                        lnFileChallanID = 0
                                    End If
                                    dtrChallanID.Close()
                                Else
                                    strSql = "Select ifnull(Max(ChallanID),0) as CID From TDS_ComputationChallan  Where AssesseeNo =" & Me.lblAssesseeNo.Text & " And FY='" & Me.lblFY.Text & "' And Quarter='" & Me.cboQuarter.Text & "' And ReturnType = '" & Me.cboReturnType.Text & "'"
                                    Dim dtrChallanID As MySqlDataReader = Connect.GetReaderMysql(strSql)
                                    If dtrChallanID.Read Then
                                        lnFileChallanID = Val(IIf(IsDBNull(dtrChallanID.Item("CID")), "", dtrChallanID.Item("CID")))
                                    Else
                                        lnFileChallanID = 0
                                    End If
                                    dtrChallanID.Close()
                                End If
                            End If

                        Case "DD"
                            If blnBatchImport = False Then

                                ' Deductee rows are buffered in DTQ4 and flushed in blocks.
                                ' Int(n/2000) stays 0 for records 0–1999 and becomes 1 at record
                                ' 2000, which triggers a write. The next write comes at 4000, and
                                ' so on. The remaining rows are written after the loop.
                                lnDeducteeDetailRecordNo = lnDeducteeDetailRecordNo + 1
                                Call ReadDeducteeDetails(strValue, DTQ4)

                                If blnBatchImport = False Then
                                    lngDummy = Int(Me.lnDeducteeDetailRecordNo / 2000)
                                    If lngDummy > 0 And lngDummy <> lngDeductee Then
                                        Connect.UpdateDataSet(strQueryCH, DTQ4)
                                        DTQ4.AcceptChanges()
                                        lngDeductee = lngDummy
                                    End If
                                End If


                            End If

                        Case "SD"
                            ' A salary detail line starts a new row. Any pending row from the
                            ' previous SD line is added to DTCH first. The S16 and C6A lines that
                            ' follow fill the same drSal, so they must appear after their SD line.
                            If cboQuarter.Text = "Q4" Then
                                If blnBatchImport = False Then
                                    If lnSalDetailRecordNo >= 0 Then DTCH.Rows.Add(drSal)
                                    lnSalDetailRecordNo = lnSalDetailRecordNo + 1
                                    drSal = DTCH.NewRow
                                    Call ReadSalaryDetails201819(strValue, drSal)
                                End If
                            End If

                        Case "S16"
                            If cboQuarter.Text = "Q4" Then
                                If blnBatchImport = False Then
                                    lnSec16DetailRecordNo = lnSec16DetailRecordNo + 1
                                    Call ReadSec16Details(strValue, drSal)
                                End If
                            End If

                        Case "C6A"
                            If cboQuarter.Text = "Q4" Then
                                If blnBatchImport = False Then
                                    lnChapVIADetailRecordNo = lnChapVIADetailRecordNo + 1
                                    Call ReadChapVIADetails1819(strValue, drSal)
                                End If
                            End If
                    End Select

                End If
                FN = FN + 1
            End While

            ' Final write-back of deductee rows not yet saved by the 2000-row blocks. For Q4, the
            ' last pending salary row is added here because no further SD line will push it.
            If blnBatchImport = False Then
                Connect.UpdateDataSet(strQueryCH, DTQ4)

                If cboQuarter.Text = "Q4" Then
                    If lnSalDetailRecordNo >= 0 Then DTCH.Rows.Add(drSal)
                    Connect.UpdateDataSet(strQuery4, DTCH)
                End If
            End If
            If blnBatchImport = False Then
                ' Runs only after the data is saved, so the reloaded challan and transaction grids
                ' show the imported rows.
                Call SaveDeductorInfo()

                Call LoadChallanDetails()

                Call LoadAllTransaction(False)
            End If

            Call AddDeducteeToDeducteeMaster()

            If cboQuarter.Text = "Q4" Then
                Call AddDeducteeToDeducteeMasterSal()
            End If

            lblStatus.Text = "File Imported Successfully"
            ' Remembers the imported file path in a form-level field.
            strConsolidateFilePath24Q = strFilePath
        End If
        Finally
            objReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only the ASCII characters '0' to '9'. Other characters that .NET classes as digits
    ''' are rejected.
    ''' </summary>
    Private Shared Function IsDigitsOnly(ByVal strText As String) As Boolean
        If strText Is Nothing Then Return True
        For Each ch As Char In strText
            If ch < "0"c OrElse ch > "9"c Then Return False
        Next
        Return True
    End Function

End Class
